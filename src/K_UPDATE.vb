Option Strict Off
Option Explicit On
Imports System.IO
''' <summary>
''' Help > Update: the installed files with their versions (Update.dat), what the update source
''' offers, the download of the newer files into the folder Update\ and the hand-over to
''' Update_c.exe. The source (intranet: a folder, or an FTP address when use_ftp is set) holds a
''' folder named after generation with the list Update.txt: one line per file, its name and its
''' version as four hex digits (YYMM, as Compare_Version reads it). One step runs per Trigger tick.
''' </summary>
Friend Class K_UPDATE
    Inherits System.Windows.Forms.Form

    Public Const UpdList As String = "Update.txt"
    ''' <summary>
    ''' The folder name is appended directly to myPath, so myPath must end with a path separator.
    ''' </summary>
    Public Const UpdFolder As String = "Update\"

    Dim prev_psw As Short
    ''' <summary>
    ''' 0 means idle, 1 means read the list, 2 means download. Each Trigger tick runs the step it
    ''' names.
    ''' </summary>
    Dim UpdStep As Integer

    Private Sub K_UPDATE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        prev_psw = psw
        psw = psw_update
        Me.Text = " " & cTitel & "  -  Update"
        Me.Top = K_USER.MainTop
        Me.Left = MainRight - Me.Width
        Init_Panel(pnlCmd, False)
        ' The file records must be loaded before Show_Files lists them.
        Update_Read()
        txtSource.Text = intranet
        chkFtp.Checked = (use_ftp <> 0)
        txtGeneration.Text = generation
        UpdStep = 0
        lbNote.Text = ""
        Show_Files()
    End Sub

    Private Sub K_UPDATE_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        psw = prev_psw
        UpdStep = 0
        ' Update.dat is written on closing only if source settings or downloads changed.
        If Update_modified Then Update_Write_File()
    End Sub

    Private Sub Show_Files()
        Dim ready As Boolean = False
        With fgFiles
            ' Columns are built once; later calls only refresh the rows.
            If .Columns.Count = 0 Then
                .Columns.Add("cFile", "File")
                .Columns.Add("cActVer", "Installed")
                .Columns.Add("cPreVer", "Offered")
                .Columns.Add("cNewVer", "Downloaded")
                .Columns(0).Width = 200
            End If
            .Rows.Clear()
            For i As Integer = 1 To last_myFile
                .Rows.Add(myFile(i).Filename, Ver_Text(myFile(i).ActVer), Ver_Text(myFile(i).PreVer), Ver_Text(myFile(i).NewVer))
                ' Install is offered as soon as any file has been downloaded.
                If myFile(i).Downloaded <> 0 Then ready = True
            Next
        End With
        cmdInstall.Enabled = ready
    End Sub

    Private Function Ver_Text(ByVal ver As Short) As String
        If ver = 0 Then Return ""
        ' Versions are shown as four hex digits, so &H901 shows as "0901"; 0 means none and shows
        ' blank.
        Return Hex(ver).PadLeft(4, "0"c)
    End Function

    Private Sub cmdCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheck.Click
        intranet = txtSource.Text.Trim
        use_ftp = If(chkFtp.Checked, 1, 0)
        generation = txtGeneration.Text.Trim
        ' The source settings are marked for saving even if the lookup that follows fails.
        Update_modified = True
        If intranet = "" Then
            lbNote.Text = "Update source ?"
        Else
            lbNote.Text = "looking up  ..."
            UpdStep = 1
        End If
    End Sub

    Private Sub cmdInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInstall.Click
        do_update = True
        Update_Write_File()
        Me.Close()
    End Sub

    Private Sub Trigger_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trigger.BackColorChanged
        Dim i As Integer
        Try
            Select Case UpdStep
                Case 1
                    ' the offered versions that are newer than the installed and downloaded ones
                    For Each line As String In Fetch_Text(UpdList).Split(Chr(10))
                        Dim parts() As String = line.Split(New Char() {" "c, ";"c, Chr(9), Chr(13)}, StringSplitOptions.RemoveEmptyEntries)
                        ' Blank lines and lines without a version are skipped.
                        If parts.Length < 2 Then Continue For
                        For i = 1 To last_myFile
                            ' Names match without regard to case. An offer is dropped when
                            ' Compare_Version(offered, installed) is true, or when a download
                            ' exists and Compare_Version(offered, downloaded) is true.
                            If myFile(i).Filename.ToUpperInvariant = parts(0).ToUpperInvariant _
                               AndAlso Not Compare_Version(parts(1), myFile(i).ActVer) _
                               AndAlso Not (myFile(i).NewVer <> 0 AndAlso Compare_Version(parts(1), myFile(i).NewVer)) Then
                                ' "1209" is read as &H1209, which is 4617.
                                myFile(i).PreVer = CShort(Val("&H" & parts(1)))
                            End If
                        Next
                    Next
                    UpdStep = 2
                Case 2
                    ' one download per tick
                    For i = 1 To last_myFile
                        ' If no file is pending, the loop ends with i = last_myFile + 1, which
                        ' selects the Else branch.
                        If myFile(i).PreVer <> 0 Then Exit For
                    Next
                    If i <= last_myFile Then
                        lbNote.Text = myFile(i).Filename
                        Fetch_File(myFile(i).Filename)
                        ' Clearing PreVer makes the next tick find the next pending file.
                        myFile(i).NewVer = myFile(i).PreVer
                        myFile(i).PreVer = 0
                        myFile(i).Downloaded = 1
                        Update_modified = True
                    Else
                        Update_Write_File()
                        ' cmdInstall.Enabled was set by Show_Files on an earlier tick, so it
                        ' reflects earlier downloads.
                        lbNote.Text = If(cmdInstall.Enabled, "ready to install", "no newer files")
                        UpdStep = 0
                    End If
                Case Else
                    ' Idle ticks return before Show_Files, so the grid is not rebuilt on each
                    ' tick.
                    Exit Sub
            End Select
        Catch ex As Exception
            ' Any failure, such as a missing list or a lost connection, stops the sequence.
            ' Downloads finished before it stay recorded.
            lbNote.Text = ex.Message
            UpdStep = 0
        End Try
        Show_Files()
    End Sub

    Private Function Source_Uri() As String
        Dim src As String = intranet
        If Not src.ToLowerInvariant.StartsWith("ftp://") Then src = "ftp://" & src
        Return src.TrimEnd("/"c) & "/" & generation & "/"
    End Function

    Private Function Fetch_Text(ByVal name As String) As String
        If use_ftp <> 0 Then
            Using wc As New Net.WebClient
                Return wc.DownloadString(Source_Uri() & name)
            End Using
        End If
        ' Without FTP, the source is a folder path combined with generation and the file name.
        Return File.ReadAllText(Path.Combine(intranet, generation, name))
    End Function

    Private Sub Fetch_File(ByVal name As String)
        ' The Update folder is created if needed. Both branches overwrite an earlier download of
        ' the same name.
        Directory.CreateDirectory(myPath & UpdFolder)
        If use_ftp <> 0 Then
            Using wc As New Net.WebClient
                wc.DownloadFile(Source_Uri() & name, myPath & UpdFolder & name)
            End Using
        Else
            File.Copy(Path.Combine(intranet, generation, name), myPath & UpdFolder & name, True)
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal kea As System.Windows.Forms.KeyEventArgs)
        If kea.KeyCode = System.Windows.Forms.Keys.Escape Then Close()
    End Sub
End Class
