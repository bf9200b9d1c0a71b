' Dialog that lists data files in a working folder, shows a short description read from the start
' of each file, and opens the chosen one into the program's global state. Loading picks the
' file-type option from the current equipment settings, sizes the grid and fills it through
' Refresh_fgFiles. That routine runs again whenever the folder or the type option changes. Open,
' Enter and a double-click all pass a row index to Open_File, which tries two readers in turn and,
' on success, stores the new path and file in K_GBL and K_USER, updates the key file records and
' closes with DialogResult OK.
Option Strict Off
Option Explicit On

Imports System.IO

Public Class K_OPEN

    ''' <summary>
    ''' Value of K_GBL.psw from before the dialog opened, so FormClosing can put it back.
    ''' </summary>
    Private prev_psw As Short
    ''' <summary>
    ''' Folder that is listed and opened from. It starts as K_USER.DefPath and changes only through
    ''' cmdDefPath.
    ''' </summary>
    Private tmpPath As String
    ''' <summary>
    ''' Name to preselect in the grid on each refresh. Open_File replaces it with the name of the
    ''' row being opened.
    ''' </summary>
    Private tmpFile As String
    ''' <summary>
    ''' tmpPath and tmpFile joined, used for the existence check, the K7 reader and every message.
    ''' </summary>
    Private tmpPathFile As String
    ''' <summary>
    ''' False while loading and after closing starts, so the option and folder handlers do nothing
    ''' then.
    ''' </summary>
    Private FormLoaded As Boolean = False

    Private Sub K_OPEN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failing setup step falls through to the next one instead of stopping the dialog from
        ' loading.
        On Error Resume Next
        ' The previous psw value is restored in FormClosing. While this dialog is open, psw holds
        ' psw_open.
        Me.prev_psw = K_GBL.psw
        K_GBL.psw = psw_open
        Me.FormLoaded = False
        ' Top sits at 5% of the screen height, the right edge lines up with K_GBL.MainRight, and
        ' the height is K_GBL.MaxHeight.
        Me.Top = 0.05 * K_GBL.MScreen.Height
        Me.Left = K_GBL.MainRight - Me.Width
        Me.Height = K_GBL.MaxHeight
        pnlCmds.Height = DisplayRectangle.Height - 5
        K_SUBS.Init_Panel(pnlCmds, False)

        ' Get working Parameters
        '   Path and file

        Me.tmpFile = K_USER.DefFile
        Me.tmpPath = K_USER.DefPath
        Me.lbDefPath.Text = Me.tmpPath

        ' Upgrade mode wins over the vessel setting. Only Vessel = 1 selects the 1m3 type, and
        ' every other value falls back to K20.
        If K_FILE.Kglobal.is_upgrade Then
            opt_old.Checked = True
        ElseIf K_FILE.Kequipm.Vessel = 1 Then
            opt_1m3.Checked = True
        Else
            opt_K20.Checked = True
        End If

        ' Column widths are set before rows exist. The grid is filled once here because the option
        ' handlers stayed silent while FormLoaded was False.
        Init_fgFiles()
        Me.Refresh()

        Refresh_fgFiles()

        ' HelpLang 1 gives German tooltips; other values keep the designer tooltips.
        If K_USER.HelpLang = 1 Then
            ToolTip1.SetToolTip(cmdOpen, " Datei öffnen ")
            ToolTip1.SetToolTip(cmdDefPath, " Verzeichnis für TELTEFEN-Dateien ")
        End If

        Me.FormLoaded = True
    End Sub

    Private Sub K_OPEN_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cleared first so no handler refreshes the grid while the form is going away.
        Me.FormLoaded = False
        K_GBL.psw = Me.prev_psw
    End Sub

    Private Sub cmdDefPath_Click( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles cmdDefPath.Click

        If Me.FormLoaded Then
            With K_MAIN.FolderBrowserDialog
                '   define options for selecting directory
                .Description = "Directory for TELTEFEN-files"
                .RootFolder = Environment.SpecialFolder.MyComputer
                .SelectedPath = Me.lbDefPath.Text
                .ShowNewFolderButton = True

                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' The chosen folder becomes tmpPath for both refresh and Open_File. tmpFile is
                    ' kept, so a row is preselected only if a file of that name exists in the new
                    ' folder.
                    Me.tmpPath = K_SUBS.CreatePath(.SelectedPath)
                    Me.lbDefPath.Text = Me.tmpPath
                    Refresh_fgFiles()
                End If
            End With
        End If
    End Sub

    Private Sub opt_K20_CheckedChanged( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
            Handles opt_K20.CheckedChanged

        ' Switching options raises CheckedChanged on both buttons. Only the newly checked one
        ' refreshes, giving one refresh per switch.
        If Not FormLoaded Then Exit Sub
        If Me.opt_K20.Checked Then
            Refresh_fgFiles()
        End If
    End Sub

    Private Sub opt_1m3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt_1m3.CheckedChanged
        If Not FormLoaded Then Exit Sub
        If Me.opt_1m3.Checked Then
            Refresh_fgFiles()
        End If
    End Sub

    Private Sub opt_old_CheckedChanged( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
            Handles opt_old.CheckedChanged

        If Not FormLoaded Then Exit Sub
        If Me.opt_old.Checked Then
            Refresh_fgFiles()
        End If
    End Sub

    Private Sub MnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuHelp.Click
        ' HelpLang selects which of the two help documents K_SUBS.GetHelp shows.
        If K_USER.HelpLang = 1 Then
            K_SUBS.GetHelp("B000_070.pdf")
        Else
            K_SUBS.GetHelp("B000_071.pdf")
        End If
    End Sub

    Private Sub Init_fgFiles()
        With Me.fgFiles
            ' Column widths scale with the grid width against 580. For example, a grid 1160 wide
            ' gives ScaleFac 2 and columns of 440 and 672.
            Dim ScaleFac As Double = CDbl(.Width) / 580
            .Height = DisplayRectangle.Height - .Top - 9

            .Columns(0).Width = 220.0 * ScaleFac
            .Columns(1).Width = 336.0 * ScaleFac

            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With
    End Sub

    Private Sub Refresh_fgFiles()

        '   Fill FilesView according to type selected
        On Error Resume Next

        Dim allFiles As DirectoryInfo = New DirectoryInfo(tmpPath)
        Dim binHead() As Byte = New Byte(40) {}
        Dim x, y As Integer
        Dim file2open As FileStream
        Dim binRead As Integer
        Dim fInfo As System.IO.FileInfo
        Dim fSpecFlag As Boolean = False
        Dim fRead As String
        Dim fSpec As String
        Dim refRow As Integer

        ' Patterns are matched with Like against each name. The third option lists any name
        ' starting with K.
        If Me.opt_K20.Checked Then
            fSpec = "*.K20"
        ElseIf Me.opt_1m3.Checked Then
            fSpec = "*.1m3"
        Else
            fSpec = "K*.*"
        End If

        With Me.fgFiles
            .SuspendLayout()
            .Rows.Clear()
            ' The legacy pattern K*.* also matches KEYFILE.DAT. Open_File refuses that file.
            ' The pattern ignores letter case, as it does on Windows.
            For Each fInfo In allFiles.GetFiles()
                If Not fInfo.Name.ToUpperInvariant Like fSpec.ToUpperInvariant Then Continue For
                fRead = ""
                file2open = Nothing
                binRead = 0
                ' A file under 64000 bytes is described by its first bytes. A larger one is read
                ' only for the K20 and 1m3 types, and larger files of the old type are skipped.
                If fInfo.Length < 64000 Then

                    file2open = fInfo.OpenRead()
                    binRead = file2open.Read(binHead, 0, 40)
                    If binRead > 1 Then
                        For x = 0 To binRead - 1
                            ' Each byte becomes one character, so the description is the raw
                            ' header text. A file must give at least 2 bytes to be listed.
                            fRead = fRead & CChar(Chr(binHead(x)))
                        Next
                        ' this section keep legacy code from kbox executables
                        If fRead <> "" Then
                            .Rows.Add(1)
                            refRow = .Rows.Count - 1
                            .Rows(refRow).Height = Me.lbDefPath.Height
                            .Rows(refRow).Cells(0).Value = fInfo.Name
                            .Rows(refRow).Cells(1).Value = fRead.Trim()
                            ' The name test is case-sensitive. y keeps the row of the match for
                            ' selection after the loop.
                            If tmpFile = fInfo.Name Then
                                fSpecFlag = True
                                y = refRow
                            End If
                        End If
                    End If

                    ' Each file is closed before the next. If OpenRead failed, file2open stays
                    ' Nothing and the close is skipped.
                    If Not file2open Is Nothing Then file2open.Close()
                ElseIf Me.opt_K20.Checked Or Me.opt_1m3.Checked Then
                    file2open = fInfo.OpenRead()
                    Dim sreader As New BinaryReader(file2open)
                    ' ReadString reads one length-prefixed string, the form
                    ' BinaryWriter.Write(String) produces, and takes it as the description.
                    fRead = sreader.ReadString().Trim()
                    If fRead <> "" Then
                        .Rows.Add(1)
                        refRow = .Rows.Count - 1
                        .Rows(refRow).Height = Me.lbDefPath.Height
                        .Rows(refRow).Cells(0).Value = fInfo.Name
                        .Rows(refRow).Cells(1).Value = fRead
                        If tmpFile = fInfo.Name Then
                            fSpecFlag = True
                            y = refRow
                        End If
                    End If

                    If Not sreader Is Nothing Then sreader.Close()
                    If Not file2open Is Nothing Then file2open.Close()
                End If
            Next
            ' Shown first: Mono moves the current row to the top when the grid is first shown.
            .Visible = True
            If fSpecFlag = True Then
                ' The current row follows too, as Open and Enter open the current row.
                .CurrentCell = .Rows(y).Cells(0)
                .Rows(y).Cells(0).Selected = True
                ' Rows are as tall as lbDefPath, so the integer division gives the number of
                ' visible rows. With a grid 300 high and rows 20 high, that is 15, so row 20 is
                ' scrolled to the top and row 10 is not.
                If y > .Height \ Me.lbDefPath.Height Then
                    .FirstDisplayedScrollingRowIndex = y
                End If
            End If
            .ResumeLayout()
        End With
    End Sub


    Protected Overrides Sub OnKeyDown(ByVal kea As KeyEventArgs)
        Select Case kea.KeyCode
            Case Keys.Enter
                ' Enter opens the current row. Without one, -1 is passed and Open_File does
                ' nothing.
                If fgFiles.CurrentRow IsNot Nothing Then
                    Open_File(fgFiles.CurrentRow.Index)
                Else
                    Open_File(-1)
                End If
        End Select
    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        If fgFiles.CurrentRow IsNot Nothing Then
            Open_File(fgFiles.CurrentRow.Index)
        Else
            Open_File(-1)
        End If
    End Sub

    Private Sub fgFiles_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles fgFiles.CellContentDoubleClick
        ' A click on the header gives a negative index, which Open_File ignores.
        Open_File(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Opens the file in grid row rr. A negative rr skips the whole body, and any exception from
    ''' the readers or key-file calls is reported with the path while the dialog stays open.
    ''' </summary>
    Private Sub Open_File(ByVal rr As Integer)
        Dim U_Executed As Boolean = False

        Try
            If rr >= 0 Then

                '
                '   /*********************************************************
                '   *
                '   *   open the selected File
                '   */
                tmpFile = fgFiles.Rows(rr).Cells(0).Value.ToString()
                ' The two parts are joined directly, so tmpPath must already end with a directory
                ' separator.
                tmpPathFile = tmpPath & tmpFile
                If System.IO.File.Exists(tmpPathFile) Then
                    ' Compared in upper case, so the key file is refused however its name is
                    ' cased.
                    If tmpFile.ToUpperInvariant() = "KEYFILE.DAT" Then
                        MsgBox("Please do not open the keyfile ! ", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    '
                    '* perhaps the keyfile to update
                    '
                    If K_FILE.Check_Info() Then
                        K_FILE.KeyFile_Update(True, False, True, False, False, False, 0, 0, True)
                    End If

                    ' The K7 reader is tried first with the full path. The K6 reader is tried next
                    ' with folder and name separately, and success from either counts.
                    If K_FILE.K7_File_Read(tmpPathFile) Then
                        U_Executed = True
                    ElseIf K_FILE_6.K6_File_Read(tmpPath, tmpFile) Then
                        U_Executed = True
                    End If

                    If U_Executed Then
                        K_GBL.DefPathFile = tmpPathFile       ' adapt current file
                        K_USER.DefPath = tmpPath              ' adapt current path
                        K_USER.DefFile = tmpFile              ' adapt current file

                        K_FILE.KeyFile_Write(False)
                        ' Kinfo(1) holds the last opened file. When it differs from the new one,
                        ' it moves down to Kinfo(2) and the key file is updated; reopening the
                        ' same file leaves both entries as they are.
                        If K_FILE.Kinfo(1) <> K_USER.DefFile Then
                            Dim buff As String = K_FILE.Kinfo(1)   ' swap to info(2)
                            K_FILE.Kinfo(2) = buff
                            K_FILE.Kinfo(1) = K_USER.DefFile
                            K_FILE.KeyFile_Update(False, False, True, False, False, False, 0, 0, True)
                        End If

                        K_USER.USER_modified = True

                        '   Set new value before leave
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                        Me.Close()
                    Else
                        MsgBox("cannot read: " & vbNewLine & tmpPathFile, MsgBoxStyle.Information)
                    End If
                Else
                    MsgBox("file not found: " & vbNewLine & tmpPathFile, MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Every outcome for a valid row ends here, so nothing below the If runs for it.
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("cannot open: " & vbNewLine & tmpPathFile & vbNewLine & ex.Message, MsgBoxStyle.Information)

        End Try
    End Sub


End Class
