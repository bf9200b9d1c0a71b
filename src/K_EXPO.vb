' Export dialog that turns whatever the main window's selected tab shows into delimited text or a
' picture, and sends it to the clipboard or to a text file. Load copies the shared export settings
' into working fields and decides, per tab, which options and buttons appear. The clipboard and
' save handlers first call Get_Codes to read the current choices, then call the Convert_ function
' matching the tab, or ask the print routines to render into K_MAIN.picPrint for an image.
' FormClosing writes the working fields back to the shared settings, raises USER_modified only for
' values that changed, and restores psw to what it was before Load set it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO

''' <summary>
''' The selected tab name of K_MAIN.TabMain is read both here at load and again at export time, so
''' the Case names in every Select must match the main form's tab names exactly or that tab gets no
''' setup and no export.
''' </summary>
Friend Class K_EXPO
    Inherits System.Windows.Forms.Form
    '
    Private prev_psw As Short
    '
    Private tmpTextCode As Short
    ''' <summary>
    ''' Working copies of the shared settings; they change only in Get_Codes and cmdSave_Click and
    ''' are copied back in FormClosing, so changing the combos or check box without exporting leaves
    ''' the shared settings as they were.
    ''' </summary>
    Private tmpDataCode As Short
    Private tmpAddHeader As Boolean
    '
    Private FormLoaded As Boolean = False
    '
    Private TextSep As String
    ''' <summary>
    ''' TextSep wraps text fields in Compose_Text and DataSep goes between fields; Get_Codes resets
    ''' both before every export, so the values set in Load only matter until then.
    ''' </summary>
    Private DataSep As String
    '
    Private tmpExpFile As String
    ''' <summary>
    ''' Folder part of the last saved file, kept with its trailing separator, and used as the save
    ''' dialog's starting folder.
    ''' </summary>
    Private tmpExpPath As String
    '
    Private Sub K_EXPO_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '
        On Error Resume Next
        '
        FormLoaded = False
        ' psw is kept here and restored in FormClosing; while the dialog is open it holds 35.
        prev_psw = psw
        psw = 35
        '
        Me.Top = MainTop
        ' Aligns the dialog's top with MainTop and its right edge with MainRight.
        Me.Left = MainRight - Me.Width
        '
        Init_Panel(pnlCmd, False)
        ' HelpLang 1 switches the two button tooltips to German; any other value keeps the
        ' tooltips set in the designer.
        If HelpLang = 1 Then
            ToolTip1.SetToolTip(cmdClip, " Kopiere in Zwischenablage ")
            ToolTip1.SetToolTip(cmdSave, " Datei erstellen ")
        End If
        '
        Select Case K_MAIN.TabMain.SelectedTab.Name
            ' Text-only tabs (Info, Table and Audit use the same setup) show the separator frame
            ' and save button; the text option is checked but disabled so it cannot be switched
            ' off.
            Case "TabInfo"
                '
                Me.Text = " Export:  Info"
                '
                fr_Code.Visible = True
                fr_Type.Visible = True
                fr_Side.Visible = False
                ' 
                opt_text.Checked = True
                opt_text.Visible = True
                opt_text.Enabled = False
                opt_image.Checked = False
                opt_image.Visible = False
                opt_image.Enabled = False
                ' 
                cmdSave.Visible = True
                '
            Case "TabTable"
                '
                Me.Text = " Export:  Table"
                '
                fr_Code.Visible = True
                fr_Type.Visible = True
                fr_Side.Visible = False
                ' 
                opt_text.Checked = True
                opt_text.Visible = True
                opt_text.Enabled = False
                opt_image.Checked = False
                opt_image.Visible = False
                opt_image.Enabled = False
                ' 
                cmdSave.Visible = True
                '
            Case "TabGraph"
                '
                Me.Text = " Export:  Graph"
                '
                fr_Code.Visible = False
                ' Graph export is image-only and clipboard-only: the side frame picks which side
                ' gets rendered and the save button stays hidden.
                fr_Type.Visible = True
                fr_Side.Visible = True
                ' 
                opt_text.Checked = False
                opt_text.Visible = False
                opt_text.Enabled = False
                opt_image.Checked = True
                opt_image.Visible = True
                opt_image.Enabled = False
                ' 
                cmdSave.Visible = False
                '
            Case "TabCurve"
                '
                Me.Text = " Export:  Curve"
                '
                fr_Code.Visible = False
                ' Curve is the only tab with both options enabled; it starts on image, so the
                ' separator frame and save button stay hidden until opt_text_CheckedChanged shows
                ' them.
                fr_Type.Visible = True
                fr_Side.Visible = False
                ' 
                opt_text.Checked = False
                opt_text.Visible = True
                opt_text.Enabled = True
                opt_image.Checked = True
                opt_image.Visible = True
                opt_image.Enabled = True
                ' 
                cmdSave.Visible = False
                '
            Case "TabAudit"
                '
                Me.Text = " Export:  Audit"
                '
                fr_Code.Visible = True
                fr_Type.Visible = True
                fr_Side.Visible = False
                ' 
                opt_text.Checked = True
                opt_text.Visible = True
                opt_text.Enabled = False
                opt_image.Checked = False
                opt_image.Visible = False
                opt_image.Enabled = False
                ' 
                cmdSave.Visible = True
                '
        End Select
        '
        tmpTextCode = TextCode
        ' The item order is the index mapping Get_Codes relies on: 0 no quote mark, 1 apostrophe,
        ' 2 double quote.
        cboTextCode.Items.Clear()
        cboTextCode.Items.Add("    my text")
        cboTextCode.Items.Add("  ' my text '")
        cboTextCode.Items.Add(" """ + " my text " + """")
        '
        Select Case TextCode
            ' Stored codes pair with the quote mark they select, 39 with the apostrophe and 34
            ' with the double quote; any other value, including 0, means unquoted text.
            Case 39
                TextSep = "'"
                cboTextCode.SelectedIndex = 1
            Case 34
                TextSep = """"
                cboTextCode.SelectedIndex = 2
            Case Else
                TextSep = ""
                cboTextCode.SelectedIndex = 0
        End Select
        '
        tmpDataCode = DataCode
        cboDataCode.Items.Clear()
        cboDataCode.Items.Add(" tab - character")
        cboDataCode.Items.Add(" semicolon  ;")
        '
        Select Case DataCode
            ' Only 59 selects the semicolon and every other stored value falls back to tab; since
            ' Get_Codes stores the tab choice as 0, a different non-59 value becomes 0 after an
            ' export and then counts as a change on close.
            Case 59
                DataSep = ";"
                cboDataCode.SelectedIndex = 1
            Case Else
                DataSep = vbTab
                cboDataCode.SelectedIndex = 0
        End Select
        '
        chk_Header.Checked = K_USER.AddHeader
        ' The values captured here are the baseline FormClosing compares against.
        tmpAddHeader = K_USER.AddHeader
        '
        tmpExpFile = K_USER.ExpFile
        tmpExpPath = K_USER.ExpPath
        '
        FormLoaded = True
        '
    End Sub

    ''' <summary>
    ''' Runs on every close, whether by Escape, by the window's close box or after a successful
    ''' export. Each setting is written back only when its working copy differs, and only then is
    ''' USER_modified raised.
    ''' </summary>
    Private Sub K_EXPO_FormClosing(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        '
        If TextCode <> tmpTextCode Then
            TextCode = tmpTextCode
            USER_modified = True
        End If
        '
        If DataCode <> tmpDataCode Then
            DataCode = tmpDataCode
            USER_modified = True
        End If
        '
        If AddHeader <> tmpAddHeader Then
            AddHeader = tmpAddHeader
            USER_modified = True
        End If
        '
        If ExpFile <> tmpExpFile Then
            ExpFile = tmpExpFile
            USER_modified = True
        End If
        '
        If ExpPath <> tmpExpPath Then
            ExpPath = tmpExpPath
            USER_modified = True
        End If
        '
        FormLoaded = False
        ' Restores the value psw had before Load set it to 35, so this must run even when nothing
        ' was exported.
        psw = prev_psw
        '
    End Sub

    ''' <summary>
    ''' Escape closes the dialog, which goes through FormClosing like any other close.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal kea As KeyEventArgs)
        '
        Select Case kea.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
        '
    End Sub

    ''' <summary>
    ''' Ignored during Load so the per-tab visibility set there is not overridden while the option
    ''' buttons are being checked. Afterwards, choosing text shows the separator frame and save
    ''' button and choosing image hides them.
    ''' </summary>
    Private Sub opt_text_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_text.CheckedChanged
        '
        If FormLoaded = False Then Exit Sub
        '
        cmdSave.Visible = opt_text.Checked
        fr_Code.Visible = opt_text.Checked
        '
    End Sub


    ''' <summary>
    ''' Clipboard export. Get_Codes runs first so separators and header flag match the current
    ''' choices. Errors do not stop the method: Err is checked once at the end, and on any error the
    ''' message is shown and the dialog stays open; on success it reports and closes, which lets
    ''' FormClosing store the choices.
    ''' </summary>
    Private Sub cmdClip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClip.Click
        '
        Dim ret As Boolean
        Dim txt As String
        '
        ret = False
        '
        On Error Resume Next
        ' Clears any earlier error so the check at the end only sees errors raised by this export.
        Err.Clear()
        '
        Get_Codes()
        '
        Select Case K_MAIN.TabMain.SelectedTab.Name
            '
            Case "TabInfo"
                '
                txt = Convert_Info()
                '
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetText(txt)
                '
                ret = True
                '
            Case "TabTable"
                '
                txt = Convert_Table()
                '
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetText(txt)
                '
                ret = True
                '
            Case "TabGraph"
                '
                Init_Print_Graph()
                ' Init_Print_Graph prepares the picture, then Refresh_Print_Graph renders side 0
                ' when opt_left is checked and side 1 otherwise into K_MAIN.picPrint, whose Image
                ' is what gets copied.
                My.Computer.Clipboard.Clear()
                '
                If opt_left.Checked Then
                    Refresh_Print_Graph(0)
                    My.Computer.Clipboard.SetImage(K_MAIN.picPrint.Image)
                Else
                    Refresh_Print_Graph(1)
                    My.Computer.Clipboard.SetImage(K_MAIN.picPrint.Image)
                End If
                '
                ret = True
                '
            Case "TabCurve"
                '
                If opt_image.Checked Then
                    '
                    Init_Print_Curve()
                    ' Image mode renders the curve into K_MAIN.picPrint the same way the graph is
                    ' rendered; text mode goes through Convert_Curve with the chosen separators.
                    Refresh_Print_Curve()
                    My.Computer.Clipboard.Clear()
                    My.Computer.Clipboard.SetImage(K_MAIN.picPrint.Image)
                    '
                Else
                    '
                    txt = Convert_Curve()
                    '
                    My.Computer.Clipboard.Clear()
                    My.Computer.Clipboard.SetText(txt)
                    '
                End If
                ret = True
                '
            Case "TabAudit"
                '
                txt = Convert_Audit()
                '
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetText(txt)
                '
                ret = True
                '
        End Select
        '
        If Err.Number <> 0 Then
            ' Any failure in conversion, rendering or clipboard access ends up here because of On
            ' Error Resume Next; ret is forced False so the success message and close are skipped.
            ret = False
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End If
        '
        If ret Then
            '
            MsgBox("Data sent to clipboard ... ", MsgBoxStyle.Information)
            '
            Me.Close()
            '
        End If
        '
    End Sub

    ''' <summary>
    ''' File export. Unlike cmdClip_Click it has no error trap, so a failure in the dialog or writer
    ''' propagates to the caller. TabGraph has no case here, so ret stays False and nothing happens.
    ''' The dialog starts at the last saved folder and name; after writing, the dialog closes so
    ''' FormClosing can store the new path.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        '
        Dim sw As System.IO.StreamWriter
        Dim fname As String
        Dim txt As String
        Dim ret As Boolean
        '
        txt = ""
        ret = False
        '
        'On Error Resume Next
        '
        Get_Codes()
        '
        Select Case K_MAIN.TabMain.SelectedTab.Name
            '
            Case "TabInfo"
                '
                txt = Convert_Info()
                ret = True
                '
            Case "TabTable"
                '
                txt = Convert_Table()
                ret = True
                '
            Case "TabCurve"
                '
                txt = Convert_Curve()
                ret = True
                '
            Case "TabAudit"
                '
                txt = Convert_Audit()
                ret = True
                '
        End Select
        '
        If ret Then
            '
            With K_MAIN.SaveFileDialog
                ' Defaults the extension to txt and limits the file list to .txt files.
                .DefaultExt = "txt"
                .Title = "Write an export-file"
                .Filter = "textfile  (*.txt)|*.txt"
                .InitialDirectory = tmpExpPath
                .FileName = tmpExpFile
                '
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    '
                    fname = .FileName
                    '
                    tmpExpFile = Path.GetFileName(fname)
                    ' Splits the chosen path: C:\data\run.txt gives tmpExpFile run.txt and
                    ' tmpExpPath C:\data\ with the trailing backslash, the form InitialDirectory
                    ' receives next time.
                    tmpExpPath = Replace(Path.GetFullPath(fname), tmpExpFile, "")
                    '
                    sw = New System.IO.StreamWriter(fname)
                    '
                    Try
                        '
                        sw.Write(txt)
                        ' The writer creates or overwrites the file and writes UTF-8; the Finally
                        ' disposes it even when Write throws.
                        sw.Close()
                        '
                    Finally
                        '
                        If Not sw Is Nothing Then
                            CType(sw, IDisposable).Dispose()
                        End If
                        '
                    End Try
                    '
                    Me.Close()
                    '
                End If
                '
            End With
            '
        End If
        '
    End Sub

    ''' <summary>
    ''' Reads the two combos and the header check box into the working copies and the live
    ''' separators, mirroring Load: text index 1 is code 39 with an apostrophe, index 2 code 34 with
    ''' a double quote, anything else 0 with none; data index 1 is code 59 with a semicolon,
    ''' anything else 0 with a tab.
    ''' </summary>
    Private Sub Get_Codes()
        '
        Select Case cboTextCode.SelectedIndex
            Case 1
                tmpTextCode = 39
                TextSep = "'"
            Case 2
                tmpTextCode = 34
                TextSep = """"
            Case Else
                tmpTextCode = 0
                TextSep = ""
        End Select
        '
        Select Case cboDataCode.SelectedIndex
            Case 1
                tmpDataCode = 59
                DataSep = ";"
            Case Else
                tmpDataCode = 0
                DataSep = vbTab
        End Select
        '
        tmpAddHeader = chk_Header.Checked
        '
    End Sub

    ''' <summary>
    ''' Trims the value and wraps it in TextSep only if something remains: with TextSep an
    ''' apostrophe, the value "  abc " becomes 'abc', while an all-blank value gives an empty field
    ''' with no quote marks at all.
    ''' </summary>
    Private Function Compose_Text(ByVal txt As String) As String
        '
        Dim res As String
        '
        res = ""
        '
        If txt.Trim.Length > 0 Then
            '
            res = TextSep & txt.Trim & TextSep
            '
        End If
        '
        Return res
        '
    End Function
    '
    Private Function Convert_Info() As String
        '
        Dim res As String
        '
        res = ""
        '
        On Error Resume Next
        '
        With K_MAIN
            '
            If tmpAddHeader Then
                ' Header mode writes one label and value per line, joined by DataSep.
                res = res + Compose_Text("product:") + DataSep + Compose_Text(.ProdText_0.Text) + vbNewLine
                res = res + Compose_Text("tested by:") + DataSep + Compose_Text(.txtPlant.Text) + vbNewLine
                res = res + Compose_Text("tested by:") + DataSep + Compose_Text(.txtSite.Text) + vbNewLine
                res = res + Compose_Text("filename:") + DataSep + Compose_Text(.lbFile.Text) + vbNewLine
                res = res + Compose_Text("created:") + DataSep + Compose_Text(.lbDate.Text) + vbNewLine
                res = res + Compose_Text("customer:") + DataSep + Compose_Text(.ProdText_1.Text) + vbNewLine
                res = res + Compose_Text("reason:") + DataSep + Compose_Text(.ProdText_2.Text) + vbNewLine
                res = res + Compose_Text("origin:") + DataSep + Compose_Text(.ProdText_3.Text) + vbNewLine
                res = res + Compose_Text("preparation:") + DataSep + Compose_Text(.ProdText_4.Text) + vbNewLine
                res = res + Compose_Text("median:") + DataSep + Compose_Text(.ProdText_5.Text) + vbNewLine
                res = res + Compose_Text("comment:") + DataSep + Compose_Text(.ProdText_comment.Text) + vbNewLine
            Else
                ' Without the header only the values remain, one per line, in the same order as
                ' the header version; the Return adds one more blank line at the end.
                res = res + Compose_Text(.ProdText_0.Text) + vbNewLine
                res = res + Compose_Text(.txtPlant.Text) + vbNewLine
                res = res + Compose_Text(.txtSite.Text) + vbNewLine
                res = res + Compose_Text(.lbFile.Text) + vbNewLine
                res = res + Compose_Text(.lbDate.Text) + vbNewLine
                res = res + Compose_Text(.ProdText_1.Text) + vbNewLine
                res = res + Compose_Text(.ProdText_2.Text) + vbNewLine
                res = res + Compose_Text(.ProdText_3.Text) + vbNewLine
                res = res + Compose_Text(.ProdText_4.Text) + vbNewLine
                res = res + Compose_Text(.ProdText_5.Text) + vbNewLine
                res = res + Compose_Text(.ProdText_comment.Text) + vbNewLine
            End If
            '
        End With
        '
        Return res + vbNewLine
        '
    End Function
    '
    Private Function Convert_Curve() As String
        '
        Dim i As Integer
        ' n is the time step between samples, Resolution divided by 1000. With Resolution 500, n
        ' is 0.5, so sample 1 prints time 0.0 and sample 3 prints 1.0; a stored pressure of 1234
        ' prints as 12.34.
        Dim n As Single
        Dim res As String
        '
        res = ""
        '
        On Error Resume Next
        '
        If tmpAddHeader Then
            ' Three header labels match the three fields each sample line writes. Samples 1 to 499
            ' are written, numbers skip Compose_Text so they are never quoted, and Format uses the
            ' current culture's decimal mark.
            res = res + Compose_Text("time [ms]") + _
                  DataSep + _
                  Compose_Text("channel 1 [bar]") + _
                  DataSep + _
                  Compose_Text("channel 2 [bar]") + _
                  vbNewLine
        End If
        '
        n = Ktests(ti).Resolution / 1000
        '
        For i = 1 To 499
            '
            res = res & _
                  Format((i - 1) * n, "###0.0") + _
                  DataSep + _
                  Format(Ktests(ti).pressure_1(i) / 100, "###0.00") + _
                  DataSep + _
                  Format(Ktests(ti).pressure_2(i) / 100, "###0.00") + _
                  vbNewLine
            '
        Next i
        '
        Return res + vbNewLine
        '
    End Function
    '
    Private Function Convert_Table() As String
        '
        Dim j As Integer
        ' Exports only rows of K_MAIN.fgTable whose column 1 evaluates true; column 0 is never
        ' written. Columns 2 to 9 go out as plain text, each followed by DataSep, and column 10
        ' goes through Compose_Text with no trailing separator, giving nine fields in line with
        ' the nine header labels.
        Dim aRow As String
        Dim res As String
        '
        aRow = ""
        res = ""
        '
        On Error Resume Next
        '
        If tmpAddHeader Then
            res = res + _
                  Compose_Text("Test") + DataSep + _
                  Compose_Text("Series") + DataSep + _
                  Compose_Text("Conc") + DataSep + _
                  Compose_Text("Pm") + DataSep + _
                  Compose_Text("dP/dt") + DataSep + _
                  Compose_Text("Tv") + DataSep + _
                  Compose_Text("IE") + DataSep + _
                  Compose_Text("XPar") + DataSep + _
                  Compose_Text("Comment") + vbNewLine
        End If
        '
        With K_MAIN.fgTable
            '
            If .RowCount > 0 Then
                For j = 0 To .RowCount - 1
                    '
                    If Not .Rows(j).Cells(1).Value Is Nothing Then
                        ' Column 1 is tested as a Boolean through late binding, which Option
                        ' Strict Off allows.
                        If .Rows(j).Cells(1).Value Then
                            '
                            If Not .Rows(j).Cells(2).Value Is Nothing Then
                                aRow = .Rows(j).Cells(2).Value.ToString() + DataSep
                            Else
                                ' An empty cell still writes its separator so later fields keep
                                ' their column position.
                                aRow = DataSep
                            End If
                            If Not .Rows(j).Cells(3).Value Is Nothing Then
                                aRow = aRow + .Rows(j).Cells(3).Value.ToString() + DataSep
                            Else
                                aRow = aRow + DataSep
                            End If
                            If Not .Rows(j).Cells(4).Value Is Nothing Then
                                aRow = aRow + .Rows(j).Cells(4).Value.ToString() + DataSep
                            Else
                                aRow = aRow + DataSep
                            End If
                            If Not .Rows(j).Cells(5).Value Is Nothing Then
                                aRow = aRow + .Rows(j).Cells(5).Value.ToString() + DataSep
                            Else
                                aRow = aRow + DataSep
                            End If
                            If Not .Rows(j).Cells(6).Value Is Nothing Then
                                aRow = aRow + .Rows(j).Cells(6).Value.ToString() + DataSep
                            Else
                                aRow = aRow + DataSep
                            End If
                            If Not .Rows(j).Cells(7).Value Is Nothing Then
                                aRow = aRow + .Rows(j).Cells(7).Value.ToString() + DataSep
                            Else
                                aRow = aRow + DataSep
                            End If
                            If Not .Rows(j).Cells(8).Value Is Nothing Then
                                aRow = aRow + .Rows(j).Cells(8).Value.ToString() + DataSep
                            Else
                                aRow = aRow + DataSep
                            End If
                            If Not .Rows(j).Cells(9).Value Is Nothing Then
                                aRow = aRow + .Rows(j).Cells(9).Value.ToString() + DataSep
                            Else
                                aRow = aRow + DataSep
                            End If
                            If Not .Rows(j).Cells(10).Value Is Nothing Then
                                ' When column 10 is empty the line simply ends after the last
                                ' separator.
                                aRow = aRow + Compose_Text(.Rows(j).Cells(10).Value.ToString())
                            End If
                            '
                            res = res + aRow + vbNewLine
                            '
                        End If
                    End If
                    '
                Next j
            End If
            '
        End With
        '
        Return res + vbNewLine
        '
    End Function
    '
    Private Function Convert_Audit() As String
        '
        Dim j As Integer
        ' Exports every row of K_MAIN.fgAudit, columns 0 to 5 in line with the six header labels.
        ' Columns 0 to 2 go out as they are and columns 3 to 5 are wrapped by Compose_Text; empty
        ' cells still write their separator.
        Dim aRow As String
        Dim res As String
        '
        aRow = ""
        res = ""
        '
        On Error Resume Next
        '
        If tmpAddHeader Then
            res = res + _
                Compose_Text("No") + DataSep + _
                Compose_Text("Date") + DataSep + _
                Compose_Text("Time") + DataSep + _
                Compose_Text("Cause") + DataSep + _
                Compose_Text("Event") + DataSep + _
                Compose_Text("Value") + vbNewLine
        End If
        '
        With K_MAIN.fgAudit
            '
            If .RowCount > 0 Then
                For j = 0 To .RowCount - 1
                    '
                    If Not .Rows(j).Cells(0).Value Is Nothing Then
                        aRow = .Rows(j).Cells(0).Value.ToString() + DataSep
                    Else
                        aRow = DataSep
                    End If
                    If Not .Rows(j).Cells(1).Value Is Nothing Then
                        aRow = aRow + .Rows(j).Cells(1).Value.ToString() + DataSep
                    Else
                        aRow = aRow + DataSep
                    End If
                    If Not .Rows(j).Cells(2).Value Is Nothing Then
                        aRow = aRow + .Rows(j).Cells(2).Value.ToString() + DataSep
                    Else
                        aRow = aRow + DataSep
                    End If
                    If Not .Rows(j).Cells(3).Value Is Nothing Then
                        aRow = aRow + Compose_Text(.Rows(j).Cells(3).Value.ToString()) + DataSep
                    Else
                        aRow = aRow + DataSep
                    End If
                    If Not .Rows(j).Cells(4).Value Is Nothing Then
                        aRow = aRow + Compose_Text(.Rows(j).Cells(4).Value.ToString()) + DataSep
                    Else
                        aRow = aRow + DataSep
                    End If
                    If Not .Rows(j).Cells(5).Value Is Nothing Then
                        ' The last column has no trailing separator, matching the header line.
                        aRow = aRow + Compose_Text(.Rows(j).Cells(5).Value.ToString())
                    End If
                    '
                    res = res + aRow + vbNewLine
                    '
                Next j
                '
            End If
            '
        End With
        '
        Return res + vbNewLine
        '
    End Function
    '
    Private Sub MnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuHelp.Click
        '
        If HelpLang = 1 Then
            ' HelpLang 1 opens the first manual file through GetHelp, any other value the second.
            GetHelp("B000_070.pdf")
        Else
            GetHelp("B000_071.pdf")
        End If
        '
    End Sub
    '
End Class
