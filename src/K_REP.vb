' Builds a report from a rich-text mask file, shows each report page on its own tab, and can print
' a page range or copy one page to the clipboard. Report_Read loads the mask into rtb_mask.
' Report_Convert then cuts the mask at its "@:" section markers into RTF fragments and lays out
' one tab per page. It expands each fragment in rtb_convert by replacing "#" codes with text from
' Get_Values, and copies the result into that page's rtb_n field. Form-level fields carry state
' between these steps: the list of tests to report, the running test and audit counters, the
' Gflags of the last value, and the shared index ri. Report_Clear must run before Report_Show so
' that the test list and page flags are rebuilt; printing afterwards renders the finished
' RichTextBoxes through EM_FORMATRANGE.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing

Friend Class K_REP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Activated fires every time the form regains focus. This flag limits the report build to the
    ''' first activation after the form opens, and FormClosing resets it.
    ''' </summary>
    Dim FormLoaded As Boolean = False
    ''' <summary>
    ''' Holds the K_GBL.psw value found at load time so that FormClosing can restore it when this
    ''' form goes away.
    ''' </summary>
    Dim prev_psw As Short

    Dim MRStatus As Integer
    ''' <summary>
    ''' Flags of the value most recently produced by Get_Values, read by the substitution loops
    ''' right after each call. Bit 1 marks an error: the value gets "?" appended and the error
    ''' colour. Bit 4 makes the value bold. Bit 8 means the value is an image already placed on the
    ''' clipboard, to be pasted in place of the code.
    ''' </summary>
    Dim Gflags As Integer

    ''' <summary>
    ''' ri is shared by several methods: Report_Clear and Report_Show use it as a loop counter,
    ''' Report_Convert uses it as the current page number, and Print_Dialog reads whatever it last
    ''' held. rep_ti is the test filled into the current table row, rep_TestCnt counts the #TNR
    ''' codes met so far, and AuditIndex counts the #ANR codes.
    ''' </summary>
    Dim ri, rep_ti, rep_TestNoMax, rep_TestCnt, AuditIndex As Integer
    ''' <summary>
    ''' A 1-based list of indices into K_FILE.Ktests for the valid tests of the current process,
    ''' filled by Report_Clear; rep_TestNoMax holds its length.
    ''' </summary>
    Dim rep_TestNo(100) As Integer
    ''' <summary>
    ''' The page number that the next PrintPage event renders. Print_Dialog sets it to the first
    ''' page of the range, and myPrinter_PrintPage advances it after each page.
    ''' </summary>
    Dim PrPageIndex As Integer

#Region "Vars for Report Printing "
    Dim prBrushBlack As New SolidBrush(Color.Black)
    ''' <summary>
    ''' Set by Report_Convert to the font of the first character of the "@:definitions" marker, and
    ''' used by Print_Text for the printed page footers.
    ''' </summary>
    Dim prFont As Font        '10pt
    ''' <summary>
    ''' Together with prRight, prTop and prBottom, this holds the printable area in hundredths of an
    ''' inch, recomputed by Print for every page as the page bounds less the user margins.
    ''' </summary>
    Dim prLeft As Integer
    Dim prRight As Integer
    Dim prTop As Integer
    Dim prBottom As Integer

    ''' <summary>
    ''' Counts the calls to Get_Values and drives PrgBar; Report_Clear resets it for every rebuild.
    ''' </summary>
    Dim prgCnt As Integer
#End Region

    'Constants for sections in Report masks
    Const cFrontPage As Integer = 1
    ''' <summary>
    ''' These constants match the values Report_Convert stores in PageType, and the same numbers
    ''' decide the tab captions.
    ''' </summary>
    Const cTestPage As Integer = 2
    Const cAuditPage As Integer = 3
    Const cCurvePage As Integer = 4

    'Vars for Report: Front, Tables, Curve
    Dim PageCount As Integer
    ''' <summary>
    ''' PageType and PageValid are indexed by page number, which is also the tab position plus one
    ''' and the suffix of the rtb_n field holding that page.
    ''' </summary>
    Dim PageType(10) As Integer
    ''' <summary>
    ''' PageValid(n) becomes True only after page n has been filled. Tab selection, copying and
    ''' printing all test it, and every rebuild clears it first.
    ''' </summary>
    Dim PageValid(10) As Boolean

    ''' <summary>
    ''' These hold RTF fragments cut from the mask by Report_Convert: the front page, the test-table
    ''' header, a single table row and the footer. A test page is built as the header, then up to 50
    ''' copies of the row, then the footer.
    ''' </summary>
    Dim TFront As String
    Dim THeader As String
    Dim TTable As String
    Dim TFooter As String

    ''' <summary>
    ''' The audit pages are assembled from these three fragments in the same header, rows and footer
    ''' pattern as the test pages.
    ''' </summary>
    Dim AHeader As String
    Dim ATable As String
    Dim AFooter As String

    ''' <summary>
    ''' The fragment for the last page, which is always added once after the test and audit pages.
    ''' </summary>
    Dim TCurve As String

    ''' <summary>
    ''' Add_tabPage creates these controls at run time and stores them through its ByRef parameters.
    ''' A field stays Nothing until its page has been added in the current build.
    ''' </summary>
    Dim tabPage_1, tabPage_2, tabPage_3, tabPage_4, tabPage_5 As System.Windows.Forms.TabPage
    Dim tabPage_6, tabPage_7, tabPage_8, tabPage_9, tabPage_10 As System.Windows.Forms.TabPage
    Dim rtb_1, rtb_2, rtb_3, rtb_4, rtb_5 As System.Windows.Forms.RichTextBox
    Dim rtb_6, rtb_7, rtb_8, rtb_9, rtb_10 As System.Windows.Forms.RichTextBox


    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' *** REPORT PRINTING *** STARTS HERE

    'needed to send pagedata to richtextbox
    Private Structure CHARRANGE
        Dim cpMin As Integer        ' // First character of range (0 for start of doc)
        Dim cpMax As Integer        ' // Last character of range (-1 for end of doc)
    End Structure

    ''' <summary>
    ''' FORMATRANGE nests RECT and CHARRANGE by value. The member order and the 32-bit field sizes
    ''' must stay exactly as declared, because Print copies this structure into unmanaged memory
    ''' with Marshal.StructureToPtr for the EM_FORMATRANGE message.
    ''' </summary>
    Private Structure FORMATRANGE
        Dim hdc As IntPtr           ' // Actual DC to draw on
        Dim hdcTarget As IntPtr     ' // Target DC for determining text formatting
        Dim rc As RECT              ' // Region of the DC to draw to (in twips)
        Dim rcPage As RECT          ' // Region of the whole DC (page size) (in twips)
        Dim chrg As CHARRANGE       ' // Range of text to draw (see earlier declaration)
    End Structure

    ''' <summary>
    ''' In Print, these four values are given in twips for both the drawing area and the whole page.
    ''' </summary>
    Private Structure RECT
        Dim Left As Int32
        Dim Top As Int32
        Dim Right As Int32
        Dim Bottom As Int32
    End Structure

    ''' <summary>
    ''' Multiplying by 14.4 (1440 / 100) turns the hundredths of an inch used by PrintPageEventArgs
    ''' into twips. For example, a page 850 hundredths wide becomes 12240 twips.
    ''' </summary>
    Private Const AnInch As Double = 14.4            ' // A constant for converting twips to inches
    Private Const WM_USER As Integer = &H400
    ''' <summary>
    ''' This is the rich edit message that lays out a character range on a device context; with a
    ''' nonzero wParam it also draws that range.
    ''' </summary>
    Private Const EM_FORMATRANGE As Integer = WM_USER + 57

    ''' <summary>
    ''' Print passes the handle of the page's RichTextBox as hWnd, the render flag as wp, and a
    ''' pointer to a marshalled FORMATRANGE as lp.
    ''' </summary>
    Private Declare Function SendMessage Lib "USER32" _
      Alias "SendMessageA" (ByVal hWnd As IntPtr, _
      ByVal msg As Integer, _
      ByVal wp As IntPtr, ByVal lp As IntPtr) As IntPtr

    ''' <summary>
    ''' Each Print() call on this document raises PrintPage once per sheet until the handler clears
    ''' HasMorePages.
    ''' </summary>
    Private WithEvents myPrinter As New System.Drawing.Printing.PrintDocument

    Private Sub K_REP_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error Resume Next
        ' The previous value is kept in prev_psw so that FormClosing can put it back.
        prev_psw = K_GBL.psw
        K_GBL.psw = 110
        FormLoaded = False
        ' When HelpLang is 1, the tooltips are replaced with German texts; any other value leaves
        ' the designer texts unchanged.
        If K_USER.HelpLang = 1 Then
            sb.Items("sb_mask").ToolTipText = " eine Maske auswählen "
            sb.Items("sb_masktext").ToolTipText = " Farbe auswählen für Masken-Text "
            sb.Items("sb_variables").ToolTipText = " Farbe auswählen für Variablen "
            sb.Items("sb_errors").ToolTipText = " Farbe auswählen für Fehlermeldungen "
            ToolTip1.SetToolTip(CmdCopy, " Diese Seite in die Zwischenablage kopieren ")
            ToolTip1.SetToolTip(CmdPage, "  Seite einrichten ")
            ToolTip1.SetToolTip(CmdPrint, " Bericht drucken ")
        End If

        ' The form grows to at least 97% of the screen height, is aligned to K_GBL.MainRight, and
        ' starts 1% below the top. The TabControl takes the height that remains after the status
        ' bar, the footer panel and 44 pixels of spacing. For example, on a 1000-pixel screen the
        ' form is at least 970 high with its top at 10.
        Dim hh As Integer = 0.97 * K_GBL.MScreen.Height
        If Me.Height < hh Then Me.Height = hh
        Me.Left = K_GBL.MainRight - Me.Width
        Me.Top = 0.01 * K_GBL.MScreen.Height
        TabControl.Height = Me.Height - sb.Height - TabControl.Top - pnlFooter.Height - 44

        ' CmdPage sits 8 pixels above the bottom of pnlCmds, and pnlFooter follows 4 pixels below
        ' the resized TabControl.
        CmdPage.Top = pnlCmds.Height - CmdPage.Height - 8
        pnlFooter.Top = TabControl.Top + TabControl.Height + 4

        K_SUBS.Init_Panel(pnlCmds, False)

        Me.Refresh()
    End Sub

    Private Sub K_REP_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The build runs in Activated rather than Load, so that the form is already visible while
        ' the progress bar advances.
        If FormLoaded Then Exit Sub
        FormLoaded = True
        ' Report_Clear first rebuilds the test list and resets the page flags; Report_Show then
        ' reads the mask and fills the pages.
        Report_Clear()
        Report_Show()
        Show_RepPanels()
    End Sub

    Private Sub K_REP_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clearing the flag lets the next opening of the form rebuild the report.
        FormLoaded = False
        K_GBL.psw = prev_psw
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal kea As KeyEventArgs)
        ' Only Escape is handled here, and it closes the form.
        Dim k As Integer = kea.KeyCode
        Select Case k
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub sb_mask_Click(sender As Object, e As System.EventArgs) Handles sb_mask.Click
        ' The previous mask name is compared with the one after the dialog. The report is rebuilt
        ' only when the dialog succeeds and the file actually changed.
        Dim f As String = K_USER.RepFile

        If Not K_SUBS.Mask_Open_Dialog() Then
            Exit Sub
        ElseIf f <> K_USER.RepFile Then
            ' Here the status bar is refreshed before the rebuild, whereas Activated refreshes it
            ' after.
            Show_RepPanels()
            Report_Clear()
            Report_Show()
        End If
    End Sub

    Private Sub sb_masktext_Click(sender As Object, e As System.EventArgs) Handles sb_masktext.Click
        ' Color_Dialog returns the old colour on cancel, so an unchanged value skips the costly
        ' rebuild.
        Dim col As Integer = K_USER.RepMskCol
        K_USER.RepMskCol = Color_Dialog(K_USER.RepMskCol)
        If col <> K_USER.RepMskCol Then
            Show_RepPanels()
            Report_Clear()
            Report_Show()
        End If
    End Sub

    Private Sub sb_variables_Click(sender As Object, e As System.EventArgs) Handles sb_variables.Click
        ' This follows the same pattern for the variable colour, which Report_Convert applies to
        ' every substituted value.
        Dim col As Integer = K_USER.RepVarCol
        K_USER.RepVarCol = Color_Dialog(K_USER.RepVarCol)
        If col <> K_USER.RepVarCol Then
            Show_RepPanels()
            Report_Clear()
            Report_Show()
        End If
    End Sub

    Private Sub sb_errors_Click(sender As Object, e As System.EventArgs) Handles sb_errors.Click
        ' This follows the same pattern for the error colour, which is applied to values flagged
        ' with bit 1 by Get_Values.
        Dim col As Integer = K_USER.RepErrCol
        K_USER.RepErrCol = Color_Dialog(K_USER.RepErrCol)
        If col <> K_USER.RepErrCol Then
            Show_RepPanels()
            Report_Clear()
            Report_Show()
        End If
    End Sub

    Private Sub Show_RepPanels()
        ' The status bar mirrors the current mask name and the three colours, which are stored as
        ' OLE colour integers and converted for display.
        On Error Resume Next

        sb.Items("sb_mask").Text = "   " & K_USER.RepFile & "   "
        sb.Items("sb_masktext").ForeColor = ColorTranslator.FromOle(K_USER.RepMskCol)
        sb.Items("sb_variables").ForeColor = ColorTranslator.FromOle(K_USER.RepVarCol)
        sb.Items("sb_errors").ForeColor = ColorTranslator.FromOle(K_USER.RepErrCol)

    End Sub

    Private Sub Report_Clear()
        ' This resets everything tied to a build: the tabs are hidden, the progress bar and
        ' counters are zeroed, the test list is rebuilt, the page flags are cleared and the mask
        ' box and footer labels are emptied.
        On Error Resume Next

        TabControl.Visible = False

        prgCnt = 0
        PrgBar.Value = 0
        rep_TestNoMax = 0
        rep_ti = 0
        ' Only tests whose Proc_No equals K_GBL.fs and that are flagged valid enter rep_TestNo.
        ' For example, if tests 2 and 4 of five match, then rep_TestNo(1) = 2, rep_TestNo(2) = 4,
        ' rep_TestNoMax = 2 and the progress maximum is 20 + 8 × 2 = 36.
        If K_FILE.Kglobal.TestCnt > 0 Then
            For ri = 1 To K_FILE.Kglobal.TestCnt
                If K_FILE.Ktests(ri).Proc_No = K_GBL.fs And K_FILE.Ktests(ri).valid Then
                    rep_TestNoMax = rep_TestNoMax + 1
                    rep_TestNo(rep_TestNoMax) = ri
                End If
            Next
            PrgBar.Maximum = 20 + 8 * rep_TestNoMax
        Else
            ' Without any tests, a fixed maximum of 30 is used.
            PrgBar.Maximum = 30
        End If
        PrgBar.Visible = True

        For ri = 1 To 10
            PageValid(ri) = False
        Next
        PageCount = 0

        ' Selecting the first tab before the other tabs are cleared keeps the Selecting handler
        ' from working on a stale index.
        TabControl.SelectTab(0)
        rtb_mask.Clear()

        lbLeft.Text = ""
        lbCenter.Text = ""
        lbRight.Text = ""

        Me.Refresh()
    End Sub

    Private Sub Report_Show()
        ' The tabs and the status bar stay disabled while the pages are built, so the user cannot
        ' switch tabs or pick another mask partway through.
        On Error Resume Next

        TabControl.Enabled = False
        sb.Enabled = False

        For ri = 1 To 10
            PageValid(ri) = False
        Next
        TabControl.SelectTab(0)

        ' If either step fails, the form closes. Report_Read fails only when the user cancels the
        ' mask dialog; Report_Convert fails when a section is missing or the type or version check
        ' rejects the mask.
        If Not Report_Read() Then
            Me.Close()
            Return
        End If
        If Not Report_Convert() Then
            Me.Close()
            Return
        End If

        ' These labels show under the tabs and are also printed as the left, centre and right page
        ' footers by Print.
        lbLeft.Text = "TELTEFEN 7.1"
        lbCenter.Text = K_USER.DefFile
        lbRight.Text = Format(K_FILE.Kglobal.init_date, "d-MMM-yyyy")

        sb.Enabled = True
        PrgBar.Visible = False
        TabControl.Enabled = True
        TabControl.Visible = True
    End Sub

    Private Function Report_Read() As Boolean

        ' The mask path is RepPath joined with RepFile. If that file does not exist, the user is
        ' asked for a mask, and FileName then becomes the RepFile that the dialog leaves behind.
        Dim FileName As String = System.IO.Path.Combine(K_USER.RepPath, K_USER.RepFile)
        Dim ret_val As Boolean = False
        On Error Resume Next

        If Not K_SUBS.CheckFile(FileName) Then
            If Not K_SUBS.Mask_Open_Dialog() Then Return ret_val
            FileName = K_USER.RepFile
        End If

        rtb_mask.Clear()
        ' The whole loaded text is recoloured in the mask colour. That way, any text the
        ' substitution leaves untouched already has that colour before Report_Convert starts.
        rtb_mask.LoadFile(FileName, RichTextBoxStreamType.RichText)
        rtb_mask.SelectionStart = 0
        rtb_mask.SelectionLength = Len(rtb_mask.Text)
        rtb_mask.SelectionColor = ColorTranslator.FromOle(K_USER.RepMskCol)
        ret_val = True
        Return ret_val

    End Function

    ''' <summary>
    ''' Checks the mask structure, cuts it into section fragments, decides how many pages of each
    ''' kind are needed, creates their tabs, and fills every page. It returns False when a marker is
    ''' missing or the definitions fail the type or version check. Most run-time errors are skipped
    ''' by On Error Resume Next.
    ''' </summary>
    Private Function Report_Convert() As Boolean

        On Error Resume Next
        Dim RepErrColor As Color
        Dim ln, st_def, st_defs, en_defs, st_front, en_front, st_thead, en_thead, st_ttab, en_ttab As Integer
        Dim st_tfoot, en_tfoot, st_ahead, en_ahead, st_atab, en_atab, st_afoot, en_afoot, st_cur, en_cur As Integer
        Dim pos, st_line, st_aft, cp As Integer

        Dim RepMskColor As Color = ColorTranslator.FromOle(K_USER.RepMskCol)
        Dim ret_val As Boolean = False
        Dim rtb As System.Windows.Forms.RichTextBox
        Dim i, fpcnt, apcnt, dummy_var, temp_pt, tst_rows, aud_rows As Integer
        Dim a, a1 As String
        Dim RepValColor As Color
        Dim print_value As Boolean

        'Look for definitions of report parameters in mask

        RepValColor = ColorTranslator.FromOle(K_USER.RepVarCol)
        RepErrColor = ColorTranslator.FromOle(K_USER.RepErrCol)
        ret_val = False

        ' The markers must appear in this order: definitions, frontpage, tests_header,
        ' tests_table, tests_footer, audit_header, audit_table, audit_footer, curve, end. Each
        ' search starts on the line after the previous marker, so a marker placed out of order
        ' counts as missing. For each marker, en_x is the character just before the marker's line,
        ' and st_x is the first character of the next line.
        With rtb_mask
            a1 = "@:definitions"
            pos = .Find(a1, 0, RichTextBoxFinds.None)
            If pos >= 0 Then
                .Select(pos, 1)
                ' The font at the definitions marker becomes prFont, the font used for the printed
                ' footers.
                prFont = .SelectionFont
                ln = .GetLineFromCharIndex(pos)
                st_def = .GetFirstCharIndexFromLine(ln)
                st_defs = .GetFirstCharIndexFromLine(ln + 1)
                a1 = "@:frontpage"
                pos = .Find(a1, st_defs, RichTextBoxFinds.None)
                If pos >= 0 Then
                    ln = .GetLineFromCharIndex(pos)
                    en_defs = .GetFirstCharIndexFromLine(ln) - 1
                    st_front = .GetFirstCharIndexFromLine(ln + 1)
                    a1 = "@:tests_header"
                    pos = .Find(a1, st_front, RichTextBoxFinds.None)
                    If pos >= 0 Then
                        ln = .GetLineFromCharIndex(pos)
                        en_front = .GetFirstCharIndexFromLine(ln) - 1
                        st_thead = .GetFirstCharIndexFromLine(ln + 1)
                        a1 = "@:tests_table"
                        pos = .Find(a1, st_thead, RichTextBoxFinds.None)
                        If pos >= 0 Then
                            ln = .GetLineFromCharIndex(pos)
                            en_thead = .GetFirstCharIndexFromLine(ln) - 1
                            st_ttab = .GetFirstCharIndexFromLine(ln + 1)
                            a1 = "@:tests_footer"
                            pos = .Find(a1, st_ttab, RichTextBoxFinds.None)
                            If pos >= 0 Then
                                ln = .GetLineFromCharIndex(pos)
                                en_ttab = .GetFirstCharIndexFromLine(ln) - 1
                                st_tfoot = .GetFirstCharIndexFromLine(ln + 1)
                                a1 = "@:audit_header"
                                pos = .Find(a1, st_tfoot, RichTextBoxFinds.None)
                                If pos >= 0 Then
                                    ln = .GetLineFromCharIndex(pos)
                                    en_tfoot = .GetFirstCharIndexFromLine(ln) - 1
                                    st_ahead = .GetFirstCharIndexFromLine(ln + 1)
                                    a1 = "@:audit_table"
                                    pos = .Find(a1, st_ahead, RichTextBoxFinds.None)
                                    If pos >= 0 Then
                                        ln = .GetLineFromCharIndex(pos)
                                        en_ahead = .GetFirstCharIndexFromLine(ln) - 1
                                        st_atab = .GetFirstCharIndexFromLine(ln + 1)
                                        a1 = "@:audit_footer"
                                        pos = .Find(a1, st_atab, RichTextBoxFinds.None)
                                        If pos >= 0 Then
                                            ln = .GetLineFromCharIndex(pos)
                                            en_atab = .GetFirstCharIndexFromLine(ln) - 1
                                            st_afoot = .GetFirstCharIndexFromLine(ln + 1)
                                            a1 = "@:curve"
                                            pos = .Find(a1, st_afoot, RichTextBoxFinds.None)
                                            If pos >= 0 Then
                                                ln = .GetLineFromCharIndex(pos)
                                                en_afoot = .GetFirstCharIndexFromLine(ln) - 1
                                                st_cur = .GetFirstCharIndexFromLine(ln + 1)
                                                a1 = "@:end"
                                                pos = .Find(a1, st_cur, RichTextBoxFinds.None)
                                                If pos >= 0 Then
                                                    ln = .GetLineFromCharIndex(pos)
                                                    en_cur = .GetFirstCharIndexFromLine(ln) - 1
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' The chain stops at the first marker not found, leaving pos negative and a1 holding
            ' that marker's name, so the message names the first missing section.
            If pos < 0 Then
                MsgBox("missing section:   " & a1 & "    ", MsgBoxStyle.Information, K_USER.RepFile)
                Return ret_val
            End If
            ' The definitions block runs from the line after "@:definitions" up to, but not
            ' including, the last character before the frontpage marker line.
            .Select(st_defs, en_defs - st_defs)
            a1 = .SelectedText
            a = LCase(Get_Definitions(a1, "type::"))
            ' The type must contain "teltefen" in any case.
            If InStr(1, a, "teltefen", CompareMethod.Binary) = 0 Then
                MsgBox("this isn't a mask for TELTEFEN!  ", MsgBoxStyle.Information, K_USER.RepFile)
                Return ret_val
            End If

            ' Any "6" in the version value rejects the mask first; otherwise a "7" must be
            ' present. For example, "7.1" passes, "6.0" gets the update message, and "8" gets the
            ' check message.
            a = Get_Definitions(a1, "version::")
            If InStr(1, a, "6", CompareMethod.Binary) > 0 Then
                MsgBox("please update this mask to version 7  ", MsgBoxStyle.Information, K_USER.RepFile)
                Return ret_val
            ElseIf InStr(1, a, "7", CompareMethod.Binary) = 0 Then
                MsgBox("check version of mask (7)  ", MsgBoxStyle.Information, K_USER.RepFile)
                Return ret_val
            End If

            ' All fragments are emptied first, so no text from an earlier mask survives a rebuild.
            TFront = ""
            THeader = ""
            TTable = ""
            TFooter = ""
            AHeader = ""
            ATable = ""
            AFooter = ""
            TCurve = ""

            a1 = .Text.ToLower

            ' Each selection starts at the line break that ends the marker line and stops just
            ' before the line break preceding the next marker. For example, with a marker line
            ' break at 111, st_front = 112 and en_front = 199, it selects 88 characters from 111
            ' to 198.
            .Select(st_front - 1, en_front - st_front + 1)
            TFront = .SelectedRtf
            .Select(st_thead - 1, en_thead - st_thead + 1)
            THeader = .SelectedRtf
            .Select(st_ttab - 1, en_ttab - st_ttab + 1)
            TTable = .SelectedRtf
            .Select(st_tfoot - 1, en_tfoot - st_tfoot + 1)
            TFooter = .SelectedRtf

            .Select(st_ahead - 1, en_ahead - st_ahead + 1)
            AHeader = .SelectedRtf
            .Select(st_atab - 1, en_atab - st_atab + 1)
            ATable = .SelectedRtf
            .Select(st_afoot - 1, en_afoot - st_afoot + 1)
            AFooter = .SelectedRtf

            .Select(st_cur - 1, en_cur - st_cur + 1)
            TCurve = .SelectedRtf

        End With


        ' Pages run in this order: the front page, then the test pages, then the audit pages, then
        ' the curve page. For example, 73 tests and 120 audit entries give PageType values 1, 2,
        ' 2, 3, 3, 3, 4 and PageCount = 7.
        PageCount = cFrontPage
        PageType(PageCount) = 1

        Dim TPgs As Integer          'Tests
        ' Each test page holds up to 50 rows, matching the row limit used when the pages are
        ' filled. For example, 50 tests give one page, 51 give two, and anything above 150 gives
        ' four.
        Select Case rep_TestNoMax
            Case Is < 1
                TPgs = 0
            Case Is < 51
                TPgs = 1
            Case Is < 101
                TPgs = 2
            Case Is < 151
                TPgs = 3
            Case Else
                TPgs = 4
        End Select


        If TPgs > 0 Then
            For i = 1 To TPgs
                PageCount = PageCount + 1
                PageType(PageCount) = 2
            Next
        End If

        ' With auditing off, last_audit is forced to 0, which yields no audit pages and also zero
        ' audit rows later on.
        If Not K_FILE.Kglobal.with_audit Then K_FILE.Kglobal.last_audit = 0

        ' Audit pages also hold up to 50 rows each, up to a limit of five pages.
        Dim APgs As Integer             'Audit
        Select Case K_FILE.Kglobal.last_audit
            Case Is < 1
                APgs = 0
            Case Is < 51
                APgs = 1
            Case Is < 101
                APgs = 2
            Case Is < 151
                APgs = 3
            Case Is < 201
                APgs = 4
            Case Else
                APgs = 5
        End Select


        If APgs > 0 Then
            For i = 1 To APgs
                PageCount = PageCount + 1
                PageType(PageCount) = 3
            Next
        End If

        Dim CPgs As Integer      'Curve
        CPgs = 1
        PageCount = PageCount + 1
        PageType(PageCount) = 4

        ' All tabs are recreated on every build; layout is suspended so the tab control does not
        ' re-lay itself after each page is added.
        TabControl.SuspendLayout()
        TabControl.TabPages.Clear()
        Add_tabPage(" Frontpage ", "TabPage_1", tabPage_1, "rtb_1", rtb_1)

        If PageCount > 1 Then
            fpcnt = 0
            apcnt = 0

            ' Captions are numbered separately for test pages and audit pages. The page number ri
            ' decides which tabPage_n and rtb_n pair is created, and a page numbered above 10 gets
            ' no tab.
            For ri = 2 To PageCount

                If PageType(ri) = 3 Then
                    apcnt = apcnt + 1
                    a1 = " Audit " & apcnt & "  "
                ElseIf PageType(ri) = 2 Then
                    fpcnt = fpcnt + 1
                    a1 = " Tests " & fpcnt & "  "
                ElseIf PageType(ri) = 4 Then
                    a1 = " Curve   "
                End If

                Select Case ri
                    Case 2
                        Add_tabPage(a1, "TabPage_2", tabPage_2, "rtb_2", rtb_2)
                    Case 3
                        Add_tabPage(a1, "TabPage_3", tabPage_3, "rtb_3", rtb_3)
                    Case 4
                        Add_tabPage(a1, "TabPage_4", tabPage_4, "rtb_4", rtb_4)
                    Case 5
                        Add_tabPage(a1, "TabPage_5", tabPage_5, "rtb_5", rtb_5)
                    Case 6
                        Add_tabPage(a1, "TabPage_6", tabPage_6, "rtb_6", rtb_6)
                    Case 7
                        Add_tabPage(a1, "TabPage_7", tabPage_7, "rtb_7", rtb_7)
                    Case 8
                        Add_tabPage(a1, "TabPage_8", tabPage_8, "rtb_8", rtb_8)
                    Case 9
                        Add_tabPage(a1, "TabPage_9", tabPage_9, "rtb_9", rtb_9)
                    Case 10
                        Add_tabPage(a1, "TabPage_10", tabPage_10, "rtb_10", rtb_10)
                    Case Else
                End Select
            Next
        End If

        TabControl.ResumeLayout()
        Me.Refresh()

        'Substitute data in report-masks

        ri = 1

        ' Scans the text one character at a time. A "#" starts a code: up to 8 characters are
        ' taken, cut at the first delimiter by Get_CodeLength, and replaced with the text from
        ' Get_Values. A "§" starts a conditional block. Any other character is recoloured with the
        ' mask colour and skipped.
        With rtb_convert
            .Rtf = TFront
            temp_pt = 0
            Do
                .Select(temp_pt, 1)
                If .SelectedText = "#" Then

                    .Select(temp_pt, 8)
                    dummy_var = Get_CodeLength(.SelectedText)
                    .Select(temp_pt, dummy_var)
                    a = .SelectedText
                    a1 = Get_Values(a)
                    ' The replacement covers exactly the code's length, so whatever delimiter
                    ' follows the code stays in the text.
                    dummy_var = Len(a)
                    .Select(temp_pt, dummy_var)

                    ' The bits are checked in order 1, 4, 8, so an error flag takes priority over
                    ' bold, and bold takes priority over the image paste.
                    If (Gflags And 1) > 0 Then
                        a1 = a1 & "?"
                        .SelectionColor = RepErrColor
                        .SelectedText = a1
                    ElseIf (Gflags And 4) > 0 Then
                        .SelectionColor = RepValColor
                        .SelectionFont = Compatibility.VB6.FontChangeBold(.SelectionFont, True)
                        .SelectedText = a1
                    ElseIf (Gflags And 8) > 0 Then
                        .SelectedText = a1
                        .Paste()
                    Else
                        .SelectionColor = RepValColor
                        .SelectedText = a1
                    End If

                    ' The scan moves past the inserted text. Empty or one-character results
                    ' advance by one instead. For example, "#RPMAX" replaced by " 7.5" advances
                    ' temp_pt by 4.
                    If Len(a1) > 1 Then
                        temp_pt = temp_pt + Len(a1)
                    Else
                        temp_pt = temp_pt + 1
                    End If

                ' A "§" block is kept or removed as a whole, depending on the show flag of the
                ' current process that its code names.
                ElseIf .SelectedText = "§" Then
                    print_value = False
                    st_aft = .TextLength
                    st_line = temp_pt
                    ' This searches forward for "§END"; st_aft becomes the index of its last
                    ' character. If none is found, st_aft stays at TextLength and the block
                    ' reaches to the end of the text.
                    For cp = temp_pt To st_aft
                        .Select(cp, 4)
                        If .SelectedText.ToUpperInvariant.Contains("§END") Then
                            st_aft = cp + 3
                            Exit For
                        End If
                    Next

                    .Select(temp_pt, 8)
                    dummy_var = Get_CodeLength(.SelectedText)
                    .Select(temp_pt, dummy_var)
                    a = .SelectedText

                    ' Unknown "§" codes leave print_value False, so their block is removed. This
                    ' is also how the "§END" marker itself disappears: when the scan reaches it,
                    ' the search finds it at temp_pt, and the four characters are deleted.
                    Select Case a.ToUpperInvariant
                        Case "§PMAX"
                            print_value = K_FILE.Kproc(K_GBL.fs).show_Pmax
                        Case "§DPDT"
                            print_value = K_FILE.Kproc(K_GBL.fs).show_dPdt
                        Case "§KMAX"
                            print_value = K_FILE.Kproc(K_GBL.fs).show_Kmax
                        Case "§LEL"
                            print_value = K_FILE.Kproc(K_GBL.fs).show_LEL
                        Case "§LOC"
                            print_value = K_FILE.Kproc(K_GBL.fs).show_LOC
                        Case "§T1MIN"
                            print_value = K_FILE.Kproc(K_GBL.fs).show_t1min
                    End Select


                    ' When shown, only the code and the one character after it are deleted and the
                    ' block's content stays. When hidden, everything from the "§" to the end of
                    ' "§END" goes. In both cases temp_pt is not advanced, so the next pass reads
                    ' the character that has now moved to temp_pt.
                    If print_value Then
                        dummy_var = Len(a) + 1
                        .Select(temp_pt, dummy_var)
                        .SelectedText = ""
                    Else
                        .Select(st_line, 1 + st_aft - st_line)
                        .SelectedText = ""
                    End If

                Else
                    .SelectionColor = RepMskColor
                    temp_pt = temp_pt + 1
                End If
            Loop While temp_pt < .TextLength - 6
            .SelectionStart = 0

            ' The finished front page is moved into rtb_1 as RTF, so that colours, fonts and
            ' pasted images carry over.
            rtb_1.Rtf = .Rtf

        End With

        PageValid(ri) = True

        'Substitute data in Test-Serie mask
        tst_rows = rep_TestNoMax
        rep_TestCnt = 0
        ' Do ... Loop While always runs once. With TPgs = 0 the If skips the body, TPgs drops to
        ' -1, and the loop ends.
        Do
            If TPgs > 0 Then
                ri = ri + 1

                ' The page number picks the target RichTextBox; numbers of 10 and above fall to
                ' rtb_10.
                Select Case ri
                    Case 2
                        rtb = rtb_2
                    Case 3
                        rtb = rtb_3
                    Case 4
                        rtb = rtb_4
                    Case 5
                        rtb = rtb_5
                    Case 6
                        rtb = rtb_6
                    Case 7
                        rtb = rtb_7
                    Case 8
                        rtb = rtb_8
                    Case 9
                        rtb = rtb_9
                    Case Else
                        rtb = rtb_10
                End Select

                With rtb_convert
                    .Clear()
                    .SelectionStart = 0
                    ' Header, rows and footer are appended at the end of the text in that order.
                    ' For example, with 73 tests the first page receives 50 rows (tst_rows goes to
                    ' 23) and the second page receives 23.
                    .SelectedRtf = THeader
                    temp_pt = 1
                    Do
                        .SelectionStart = .TextLength
                        .SelectedRtf = TTable
                        tst_rows = tst_rows - 1
                        If tst_rows < 1 Then Exit Do
                        temp_pt = temp_pt + 1
                    Loop While temp_pt <= 50
                    .SelectionStart = .TextLength
                    .SelectedRtf = TFooter

                    ' This is the same scan as on the front page, but without "§" blocks or image
                    ' pasting. A value flagged 8 falls to the Else branch and is inserted as plain
                    ' text.
                    temp_pt = 0
                    Do
                        .Select(temp_pt, 1)
                        If .SelectedText = "#" Then

                            .Select(temp_pt, 8)
                            dummy_var = Get_CodeLength(.SelectedText)
                            .Select(temp_pt, dummy_var)
                            a = .SelectedText
                            a1 = Get_Values(a)
                            dummy_var = Len(a)
                            .Select(temp_pt, dummy_var)

                            If (Gflags And 1) > 0 Then
                                a1 = a1 & "?"
                                .SelectionColor = RepErrColor
                                .SelectedText = a1
                            ElseIf (Gflags And 4) > 0 Then
                                .SelectionColor = RepValColor
                                .SelectionFont = Compatibility.VB6.FontChangeBold(.SelectionFont, True)
                                .SelectedText = a1
                            Else
                                .SelectionColor = RepValColor
                                .SelectedText = a1
                            End If
                            If Len(a1) > 1 Then
                                temp_pt = temp_pt + Len(a1)
                            Else
                                temp_pt = temp_pt + 1
                            End If
                        Else
                            .SelectionColor = RepMskColor
                            temp_pt = temp_pt + 1
                        End If
                    Loop While temp_pt < .TextLength - 6
                    .SelectionStart = 0

                    ' The page flag is set only after the RichTextBox holds the finished RTF.
                    rtb.Rtf = .Rtf

                End With
                PageValid(ri) = True
            End If
            TPgs = TPgs - 1
        Loop While TPgs > 0

        'Substitute data in Audit mask
        aud_rows = K_FILE.Kglobal.last_audit
        AuditIndex = 0
        Do
            If APgs > 0 Then
                ri = ri + 1

                Select Case ri
                    Case 2
                        rtb = rtb_2
                    Case 3
                        rtb = rtb_3
                    Case 4
                        rtb = rtb_4
                    Case 5
                        rtb = rtb_5
                    Case 6
                        rtb = rtb_6
                    Case 7
                        rtb = rtb_7
                    Case 8
                        rtb = rtb_8
                    Case 9
                        rtb = rtb_9
                    Case Else
                        rtb = rtb_10
                End Select

                ' Audit pages are built exactly like test pages, with up to 50 ATable rows between
                ' the header and the footer.
                With rtb_convert
                    .Clear()
                    .SelectionStart = 0
                    .SelectedRtf = AHeader
                    temp_pt = 1
                    Do
                        .SelectionStart = .TextLength
                        .SelectedRtf = ATable
                        aud_rows = aud_rows - 1
                        If aud_rows < 1 Then Exit Do
                        temp_pt = temp_pt + 1
                    Loop While temp_pt <= 50
                    .SelectionStart = .TextLength
                    .SelectedRtf = AFooter

                    temp_pt = 0
                    Do
                        .Select(temp_pt, 1)
                        If .SelectedText = "#" Then

                            .Select(temp_pt, 8)
                            dummy_var = Get_CodeLength(.SelectedText)
                            .Select(temp_pt, dummy_var)
                            a = .SelectedText
                            a1 = Get_Values(a)
                            dummy_var = Len(a)
                            .Select(temp_pt, dummy_var)

                            If (Gflags And 1) > 0 Then
                                a1 = a1 & "?"
                                .SelectionColor = RepErrColor
                                .SelectedText = a1
                            ElseIf (Gflags And 4) > 0 Then
                                .SelectionColor = RepValColor
                                .SelectionFont = Compatibility.VB6.FontChangeBold(.SelectionFont, True)
                                .SelectedText = a1
                            Else
                                .SelectionColor = RepValColor
                                .SelectedText = a1
                            End If
                            If Len(a1) > 1 Then
                                temp_pt = temp_pt + Len(a1)
                            Else
                                temp_pt = temp_pt + 1
                            End If
                        Else
                            .SelectionColor = RepMskColor
                            temp_pt = temp_pt + 1
                        End If
                    Loop While temp_pt < .TextLength - 6
                    .SelectionStart = 0

                    rtb.Rtf = .Rtf

                End With
                PageValid(ri) = True
            End If
            APgs = APgs - 1
        Loop While APgs > 0

        'Substitute data for curve-mask

        ri = ri + 1

        Select Case ri
            Case 2
                rtb = rtb_2
            Case 3
                rtb = rtb_3
            Case 4
                rtb = rtb_4
            Case 5
                rtb = rtb_5
            Case 6
                rtb = rtb_6
            Case 7
                rtb = rtb_7
            Case 8
                rtb = rtb_8
            Case 9
                rtb = rtb_9
            Case Else
                rtb = rtb_10
        End Select

        ' This scan handles image pasting like the front page, but it has no "§" handling.
        With rtb_convert
            .Clear()
            .Rtf = TCurve
            temp_pt = 0
            Do
                .Select(temp_pt, 1)
                If .SelectedText = "#" Then

                    .Select(temp_pt, 8)
                    dummy_var = Get_CodeLength(.SelectedText)
                    .Select(temp_pt, dummy_var)
                    a = .SelectedText
                    a1 = Get_Values(a)
                    dummy_var = Len(a)
                    .Select(temp_pt, dummy_var)

                    If (Gflags And 1) > 0 Then
                        a1 = a1 & "?"
                        .SelectionColor = RepErrColor
                        .SelectedText = a1
                    ElseIf (Gflags And 4) > 0 Then
                        .SelectionColor = RepValColor
                        .SelectionFont = Compatibility.VB6.FontChangeBold(.SelectionFont, True)
                        .SelectedText = a1
                    ElseIf (Gflags And 8) > 0 Then
                        .SelectedText = a1
                        .Paste()
                    Else
                        .SelectionColor = RepValColor
                        .SelectedText = a1
                    End If

                    If Len(a1) > 1 Then
                        temp_pt = temp_pt + Len(a1)
                    Else
                        temp_pt = temp_pt + 1
                    End If
                Else
                    .SelectionColor = RepMskColor
                    temp_pt = temp_pt + 1
                End If
            Loop While temp_pt < .TextLength - 6
            .SelectionStart = 0

            rtb.Rtf = .Rtf

        End With
        PageValid(ri) = True

        ret_val = True
        Return ret_val
    End Function

    ''' <summary>
    ''' Clears all page flags and removes every tab, so nothing can be selected, copied or printed
    ''' until the next build.
    ''' </summary>
    Private Sub Clear_all_pages()
        Dim pageNu As Integer
        For pageNu = 1 To 10
            PageValid(pageNu) = False
        Next pageNu
        TabControl.TabPages.Clear()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Creates a fresh tab page and RichTextBox and hands both back through the ByRef parameters,
    ''' so that the caller's tabPage_n and rtb_n fields point at the new controls. The box is
    ''' editable only when AccessRight allows it for the current user's power level.
    ''' </summary>
    Private Sub Add_tabPage(ByVal txt As String, ByVal tabName As String, ByRef tabP As System.Windows.Forms.TabPage, ByVal rtbName As String, ByRef rtb As System.Windows.Forms.RichTextBox)
        tabP = New System.Windows.Forms.TabPage
        rtb = New System.Windows.Forms.RichTextBox
        TabControl.Controls.Add(tabP)
        tabP.Controls.Add(rtb)
        tabP.Location = New System.Drawing.Point(4, 22)
        tabP.Name = tabName
        tabP.Padding = New System.Windows.Forms.Padding(3)
        tabP.Size = New System.Drawing.Size(722, 400)
        tabP.UseVisualStyleBackColor = True
        tabP.Text = txt

        rtb.BackColor = System.Drawing.Color.White
        rtb.CausesValidation = False
        rtb.DetectUrls = False
        rtb.Dock = System.Windows.Forms.DockStyle.Fill
        ' Text loaded as RTF brings its own fonts; this font applies only where the RTF does not
        ' set one.
        rtb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rtb.ForeColor = System.Drawing.Color.Black
        rtb.HideSelection = False
        rtb.Location = New System.Drawing.Point(3, 3)
        rtb.Name = rtbName
        rtb.ShortcutsEnabled = False
        rtb.Size = New System.Drawing.Size(716, 394)
        rtb.TabStop = False
        rtb.Text = ""
        rtb.Visible = True
        rtb.WordWrap = False
        rtb.BorderStyle = BorderStyle.Fixed3D
        rtb.ReadOnly = Not K_USER.AccessRight(K_USER.myUser.power, 3)
    End Sub

    ''' <summary>
    ''' Returns the length of the code at the start of Gtx, up to the first delimiter found after
    ''' its first character, or the whole length if there is none. For example, "#RPMAX, " has its
    ''' comma at position 7, so the result is 6; "#CRESULT" has no delimiter and gives 8.
    ''' </summary>
    Private Function Get_CodeLength(ByVal Gtx As String) As Integer
        On Error Resume Next
        Dim length, spos As Integer

        length = Len(Gtx) + 1

        ' The search starts at position 2, so the leading "#" or "§" is not itself taken as a
        ' delimiter.
        spos = InStr(2, Gtx, Space(1), CompareMethod.Binary)
        If 0 < spos And spos < length Then length = spos

        spos = InStr(2, Gtx, vbTab, CompareMethod.Binary)
        If 0 < spos And spos < length Then length = spos

        spos = InStr(2, Gtx, vbCr, CompareMethod.Binary)
        If 0 < spos And spos < length Then length = spos

        spos = InStr(2, Gtx, vbLf, CompareMethod.Binary)
        If 0 < spos And spos < length Then length = spos

        spos = InStr(2, Gtx, ",", CompareMethod.Binary)
        If 0 < spos And spos < length Then length = spos

        spos = InStr(2, Gtx, ";", CompareMethod.Binary)
        If 0 < spos And spos < length Then length = spos

        spos = InStr(2, Gtx, ".", CompareMethod.Binary)
        If 0 < spos And spos < length Then length = spos

        spos = InStr(2, Gtx, ":", CompareMethod.Binary)
        If 0 < spos And spos < length Then length = spos

        spos = InStr(2, Gtx, "=", CompareMethod.Binary)
        If 0 < spos And spos < length Then length = spos

        spos = InStr(2, Gtx, "#", CompareMethod.Binary)
        If 0 < spos And spos < length Then length = spos
        spos = InStr(2, Gtx, "§", CompareMethod.Binary)
        If 0 < spos And spos < length Then length = spos

        spos = InStr(2, Gtx, "[", CompareMethod.Binary)
        If 0 < spos And spos < length Then length = spos

        spos = InStr(2, Gtx, "]", CompareMethod.Binary)
        If 0 < spos And spos < length Then length = spos


        ' length holds the 1-based position of the nearest delimiter, and one less is the number
        ' of characters before it.
        Return (length - 1)

    End Function

    ''' <summary>
    ''' Finds sx in any case and skips spaces and tabs after it. The value runs to the next CR, LF
    ''' or tab, in its original case. For example, "type:: TELTEFEN 7" &amp; vbCr gives "TELTEFEN 7". A
    ''' missing key gives "".
    ''' </summary>
    Private Function Get_Definitions(ByVal Gtx As String, ByVal sx As String) As String
        ' InStr works on the lower-cased copy, while the value is cut from Gtx, so matching
        ' ignores case and the original case of the value is kept.
        On Error Resume Next
        Dim ea As Integer

        Dim a1, a As String
        Dim cp As Integer

        a = LCase(Gtx)
        cp = InStr(1, a, LCase(sx), CompareMethod.Binary)
        If cp = 0 Then

            a1 = ""
            Return (a1)
        End If

        cp = cp + Len(sx)
        Do
            If Mid(Gtx, cp, 1) = Space(1) Then
                cp = cp + 1
            ElseIf Mid(Gtx, cp, 1) = vbTab Then
                cp = cp + 1
            Else
                Exit Do
            End If
        Loop
        ' ea starts one past cp, so the character at cp is always part of the value.
        ea = cp + 1
        Do While ea <= Len(Gtx)
            If Mid(Gtx, ea, 1) = vbCr Then Exit Do
            If Mid(Gtx, ea, 1) = vbLf Then Exit Do
            If Mid(Gtx, ea, 1) = vbTab Then Exit Do
            ea = ea + 1
        Loop
        a1 = Mid(Gtx, cp, ea - cp)

        Return (a1)

    End Function

    ''' <summary>
    ''' Maps one code to its report text. It sets Gflags from the data's error flag, pads the text
    ''' with leading spaces to the minimum width given by length, and advances the progress bar.
    ''' Codes are matched without regard to case. Codes starting with T read the current table-row
    ''' test rep_ti, and codes starting with C read K_GBL.ti.
    ''' </summary>
    Private Function Get_Values(ByVal Gtx As String) As String

        ' Gflags is reset on every call, so only the cases that read an error flag or produce an
        ' image leave it nonzero.
        Gflags = 0

        Dim a As String = ""
        Dim length, i, line, a1 As Integer

        length = 0
        Select Case Gtx.ToUpperInvariant

            Case "#PLANT"
                a = K_FILE.Kinfo(3).Trim
            Case "#SITE" 'default is Site
                a = K_FILE.Kinfo(4).Trim
            Case "#NAME" 'replaced by Site
                a = K_FILE.Kinfo(4).Trim
            Case "#PRODUCT"
                a = K_FILE.Kproduct.Trim
            Case "#FILE"
                a = K_FILE.Kinfo(1).Trim
            ' The graph is redrawn and its image put on the clipboard. Flag 8 makes the caller
            ' paste it, and the text is empty so that only the image remains.
            Case "#GRAPH_0"
                K_GRAPH.Refresh_Report_Graph(0)
                Clipboard.SetDataObject(picGraph.Image)
                Gflags = 8
                a = ""
            Case "#GRAPH_1"
                K_GRAPH.Refresh_Report_Graph(1)
                Clipboard.SetDataObject(picGraph.Image)
                Gflags = 8
                a = ""
            Case "#INFO1" 'K_FILE fields
                a = K_FILE.Kinfo(5).Trim
            Case "#INFO2"
                a = K_FILE.Kinfo(6).Trim
            Case "#INFO3"
                a = K_FILE.Kinfo(7).Trim
            Case "#INFO4"
                a = K_FILE.Kinfo(8).Trim
            Case "#INFO5"
                a = K_FILE.Kinfo(9).Trim
            Case "#NOTES"
                a = K_FILE.Kinfo_to_Comment()
            Case "#PROC"
                a = Trim(K_FILE.Kproc(K_GBL.fs).Name)
            Case "#XNAME"
                If K_FILE.Kproc(K_GBL.fs).XParMax > 0 Then a = K_FILE.Kproc(K_GBL.fs).XParName.Trim
            Case "#XUNIT"
                If K_FILE.Kproc(K_GBL.fs).XParMax > 0 Then a = K_FILE.Kproc(K_GBL.fs).XParUnit.Trim
                ' A non-empty unit is wrapped in brackets; for example "bar" becomes "[bar]".
                If a <> "" Then a = "[" & a & "]"

            Case "#CUNIT"
                If K_FILE.Kproc(K_GBL.fs).ConcType = 0 Then
                    a = "g/m3"
                Else
                    a = "% V/V"
                End If
            ' Result values copy their error flags into Gflags and have a minimum width of 4. For
            ' example, a Pmax of 7.5 formats as "7.5" and is padded to " 7.5".
            Case "#RPMAX"
                a = Format(K_FILE.Kproc(K_GBL.fs).Pmax, "##0.0")
                Gflags = K_FILE.Kproc(K_GBL.fs).err_Pmax
                length = 4
            Case "#RDPDT"
                a = Format(K_FILE.Kproc(K_GBL.fs).dPdt, "####0")
                Gflags = K_FILE.Kproc(K_GBL.fs).err_dPdt
                length = 4
            Case "#RKMAX"
                a = Format(K_FILE.Kproc(K_GBL.fs).Kmax, "####0")
                Gflags = K_FILE.Kproc(K_GBL.fs).err_Kmax
                length = 4
            Case "#RLEL"
                If K_FILE.Kproc(K_GBL.fs).ConcType = 0 Then
                    a = Format(K_FILE.Kproc(K_GBL.fs).LEL, "####0")
                Else
                    a = Format(K_FILE.Kproc(K_GBL.fs).LEL, "##0.0")
                End If
                Gflags = K_FILE.Kproc(K_GBL.fs).err_LEL
                length = 4
            Case "#RLOC"
                a = Format(K_FILE.Kproc(K_GBL.fs).LOC, "##0.0")
                Gflags = K_FILE.Kproc(K_GBL.fs).err_LOC
                length = 4
            Case "#RT1"
                a = Format(K_FILE.Kproc(K_GBL.fs).t1min, "####0")
                Gflags = K_FILE.Kproc(K_GBL.fs).err_t1min
                length = 4
            ' Tolerances are whole percentages with a minimum width of 2, so 5 becomes " 5%".
            Case "#±PMAX"
                a = Format(K_FILE.Kproc(K_GBL.fs).tol_Pmax, "##0") & "%"
                length = 2
            Case "#±DPDT"
                a = Format(K_FILE.Kproc(K_GBL.fs).tol_dPdt, "##0") & "%"
                length = 2
            Case "#±KMAX"
                a = Format(K_FILE.Kproc(K_GBL.fs).tol_Kmax, "##0") & "%"
                length = 2
            Case "#±LEL"
                a = Format(K_FILE.Kproc(K_GBL.fs).tol_LEL, "##0") & "%"
                length = 2
            Case "#±LOC"
                a = Format(K_FILE.Kproc(K_GBL.fs).tol_LOC, "##0") & "%"
                length = 2
            Case "#±T1MIN"
                a = Format(K_FILE.Kproc(K_GBL.fs).tol_t1min, "##0") & "%"
                length = 2
            ' Each #TNR moves to the next listed test and returns its index. Once the list is used
            ' up, it returns empty and rep_ti keeps the last test, so the rest of that row repeats
            ' it.
            Case "#TNR" 'Test-Report
                length = 4
                a = ""
                rep_TestCnt = rep_TestCnt + 1
                If rep_TestCnt <= rep_TestNoMax Then
                    rep_ti = rep_TestNo(rep_TestCnt)
                    a = CInt(rep_ti)
                End If
            Case "#TSER"
                length = 4
                a = "-"
                ' #TSER shows the series number only for tests marked for calculation, and "-"
                ' otherwise.
                If K_FILE.Ktests(rep_ti).Calculation Then
                    a = CInt(K_FILE.Ktests(rep_ti).SerieNo)
                End If
            Case "#TCONC"
                length = 4
                a = "-"
                If rep_ti > 0 Then
                    If K_FILE.Ktests(rep_ti).ConcType = 0 Then
                        a = Format(K_FILE.Ktests(rep_ti).Conc, "###0 ")
                    Else
                        a = Format(K_FILE.Ktests(rep_ti).Conc, "#0.0 ")
                    End If
                End If
            Case "#TPEX"
                length = 4
                a = "-"
                If rep_ti > 0 Then
                    ' Values from 0.01 up to but not including 1 get two decimals, and all others
                    ' get one. For example, 0.45 gives "0.45", while 7.5 gives "7.5", padded to "
                    ' 7.5".
                    If K_FILE.Ktests(rep_ti).Pex < 1 And K_FILE.Ktests(rep_ti).Pex >= 0.01 Then
                        a = Format(K_FILE.Ktests(rep_ti).Pex, "#0.00")
                    Else
                        a = Format(K_FILE.Ktests(rep_ti).Pex, "#0.0")
                    End If
                    Gflags = K_FILE.Ktests(rep_ti).PexFlag
                End If
            Case "#TPM"
                length = 4
                a = "-"
                If rep_ti > 0 Then
                    If K_FILE.Ktests(rep_ti).Pm < 1 And K_FILE.Ktests(rep_ti).Pm >= 0.01 Then
                        a = Format(K_FILE.Ktests(rep_ti).Pm, "#0.00")
                    Else
                        a = Format(K_FILE.Ktests(rep_ti).Pm, "#0.0")
                    End If
                    Gflags = K_FILE.Ktests(rep_ti).PmFlag
                End If
            Case "#TDPDT"
                length = 4
                a = "-"
                If rep_ti > 0 Then
                    a = Format(K_FILE.Ktests(rep_ti).dPdt, "###0")
                    Gflags = K_FILE.Ktests(rep_ti).dPdtFlag
                End If
            Case "#TPD"
                length = 4
                a = "-"
                If rep_ti > 0 Then
                    a = Format(K_FILE.Ktests(rep_ti).Pd, "#0.00")
                    Gflags = K_FILE.Ktests(rep_ti).PdFlag
                End If
            Case "#TPI"
                length = 4
                a = "-"
                If rep_ti > 0 Then
                    a = Format(K_FILE.Ktests(rep_ti).Pi, "#0.00")
                    Gflags = K_FILE.Ktests(rep_ti).PiFlag
                End If
            Case "#TTD"
                length = 4
                a = "-"
                If rep_ti > 0 Then
                    a = Format(K_FILE.Ktests(rep_ti).td, "####0")
                    Gflags = K_FILE.Ktests(rep_ti).tdFlag
                End If
            Case "#TTVS"
                length = 4
                a = "-"
                If rep_ti > 0 Then
                    a = Format(K_FILE.Ktests(rep_ti).tvSet, "####0 ")
                End If
            Case "#TTVE"
                length = 4
                a = "-"
                If rep_ti > 0 Then
                    a = Format(K_FILE.Ktests(rep_ti).tvEff, "####0")
                    Gflags = K_FILE.Ktests(rep_ti).tvEffFlag
                End If
            Case "#TT1"
                length = 4
                a = "-"
                If rep_ti > 0 Then
                    a = Format(K_FILE.Ktests(rep_ti).t1, "####0")
                    Gflags = K_FILE.Ktests(rep_ti).t1Flag
                End If
            Case "#TT2"
                length = 4
                a = "-"
                If rep_ti > 0 Then
                    a = Format(K_FILE.Ktests(rep_ti).t2, "####0")
                    Gflags = K_FILE.Ktests(rep_ti).t2Flag
                End If
            Case "#TIE"
                length = 4
                a = "-"
                If rep_ti > 0 Then
                    a = K_SUBS.Get_IE_string(K_FILE.Ktests(rep_ti).IE)
                End If
            ' The decimals depend on the test's XParMax: above 100 gives a whole number, above 0
            ' gives one decimal, and anything else leaves the text empty.
            Case "#TXPAR"
                If rep_ti > 0 And K_FILE.Kproc(K_GBL.fs).XParMax > 0 Then
                    If K_FILE.Ktests(rep_ti).XParMax > 100 Then
                        a = Format(K_FILE.Ktests(rep_ti).XPar, "####0 ")
                    ElseIf K_FILE.Ktests(rep_ti).XParMax > 0 Then
                        a = Format(K_FILE.Ktests(rep_ti).XPar, "##0.0 ")
                    End If
                    length = 4
                End If
            Case "#TNOTE"
                If rep_ti > 0 Then
                    a = Trim(K_FILE.Ktests(rep_ti).comment)
                End If
            ' Each #ANR moves to the next audit entry, and the #A codes that follow on the same
            ' row read that entry.
            Case "#ANR"
                length = 3
                AuditIndex = AuditIndex + 1
                a = Format(AuditIndex, "##0")
            Case "#ADATE"
                a = K_AUDIT.Audit_Date(AuditIndex)
                length = 1
            Case "#ATIME"
                a = K_AUDIT.Audit_Time(AuditIndex)
                length = 1
            Case "#ACAUS"
                a = K_AUDIT.Audit_Cause(AuditIndex)
                length = 1
            Case "#AEVT"
                a = K_AUDIT.Audit_Event(AuditIndex)
                length = 1
            Case "#AVAL"
                a = K_AUDIT.Audit_Value(AuditIndex)
                length = 1
            ' The curve image is redrawn and pasted in the same way as the graph codes.
            Case "#CURVE"
                K_CURVE.Init_Print_Curve()
                K_CURVE.Refresh_Print_Curve()
                Clipboard.SetDataObject(K_MAIN.picPrint.Image)
                Gflags = 8
                a = ""
            ' Builds a tab-separated table from the first eval_rows rows of fgEval. Each row
            ' starts with a tab and ends with CRLF, and columns 1 to 3 are right-aligned to 4
            ' characters by adjust. Empty cells add nothing but keep their tab.
            Case "#CRESULT"
                length = 4
                a = ""
                If K_GBL.ti > 0 Then
                    With K_MAIN.fgEval
                        Dim j As Integer = 0
                        For i = j To K_CURVE.eval_rows - 1
                            a = a & vbTab
                            For j = 0 To 4
                                If .Rows(i).Cells(j).Value IsNot Nothing Then
                                    If 0 < j And j < 4 Then
                                        a = a & adjust(.Rows(i).Cells(j).Value.ToString.Trim, 4)
                                    Else
                                        a = a & .Rows(i).Cells(j).Value.ToString.Trim
                                    End If
                                End If
                                If j < 4 Then a = a & vbTab
                            Next
                            a = a & vbCrLf
                        Next i
                    End With
                End If
            ' The C codes describe the test selected in K_GBL.ti rather than a row of the test
            ' table, and show "-" or an empty value when no test is selected.
            Case "#CNR"
                length = 4
                a = ""
                If K_GBL.ti > 0 Then
                    a = CInt(K_GBL.ti)
                End If
            Case "#CSER"
                length = 4
                a = "-"
                If K_GBL.ti > 0 Then
                    a = CInt(K_FILE.Ktests(K_GBL.ti).SerieNo)
                End If
            Case "#CCONC"
                length = 4
                a = "-"
                If K_GBL.ti > 0 Then
                    If K_FILE.Ktests(K_GBL.ti).ConcType = 0 Then
                        a = Format(K_FILE.Ktests(K_GBL.ti).Conc, "###0 ")
                    Else
                        a = Format(K_FILE.Ktests(K_GBL.ti).Conc, "#0.0 ")
                    End If
                End If
            Case "#CPEX"
                length = 4
                a = "-"
                If K_GBL.ti > 0 Then
                    If K_FILE.Ktests(K_GBL.ti).Pex < 1 And K_FILE.Ktests(K_GBL.ti).Pex >= 0.01 Then
                        a = Format(K_FILE.Ktests(K_GBL.ti).Pex, "#0.00")
                    Else
                        a = Format(K_FILE.Ktests(K_GBL.ti).Pex, "#0.0")
                    End If
                    Gflags = K_FILE.Ktests(K_GBL.ti).PexFlag
                End If
            Case "#CPM"
                length = 4
                a = "-"
                If K_GBL.ti > 0 Then
                    If K_FILE.Ktests(K_GBL.ti).Pm < 1 And K_FILE.Ktests(K_GBL.ti).Pm >= 0.01 Then
                        a = Format(K_FILE.Ktests(K_GBL.ti).Pm, "#0.00")
                    Else
                        a = Format(K_FILE.Ktests(K_GBL.ti).Pm, "#0.0")
                    End If
                    Gflags = K_FILE.Ktests(K_GBL.ti).PmFlag
                End If
            Case "#CDPDT"
                length = 4
                a = "-"
                If K_GBL.ti > 0 Then
                    a = Format(K_FILE.Ktests(K_GBL.ti).dPdt, "###0")
                    Gflags = K_FILE.Ktests(K_GBL.ti).dPdtFlag
                End If
            Case "#CPD"
                length = 4
                a = "-"
                If K_GBL.ti > 0 Then
                    a = Format(K_FILE.Ktests(K_GBL.ti).Pd, "#0.00")
                    Gflags = K_FILE.Ktests(K_GBL.ti).PdFlag
                End If
            Case "#CPI"
                length = 4
                a = "-"
                If K_GBL.ti > 0 Then
                    a = Format(K_FILE.Ktests(K_GBL.ti).Pi, "#0.00")
                    Gflags = K_FILE.Ktests(K_GBL.ti).PiFlag
                End If
            Case "#CTD"
                length = 4
                a = "-"
                If K_GBL.ti > 0 Then
                    a = Format(K_FILE.Ktests(K_GBL.ti).td, "####0")
                    Gflags = K_FILE.Ktests(K_GBL.ti).tdFlag
                End If
            Case "#CTVS"
                length = 4
                a = "-"
                If K_GBL.ti > 0 Then
                    a = Format(K_FILE.Ktests(K_GBL.ti).tvSet, "####0 ")
                End If
            Case "#CTVE"
                length = 4
                a = "-"
                If K_GBL.ti > 0 Then
                    a = Format(K_FILE.Ktests(K_GBL.ti).tvEff, "####0")
                    Gflags = K_FILE.Ktests(K_GBL.ti).tvEffFlag
                End If
            Case "#CT1"
                length = 4
                a = "-"
                If K_GBL.ti > 0 Then
                    a = Format(K_FILE.Ktests(K_GBL.ti).t1, "####0")
                    Gflags = K_FILE.Ktests(K_GBL.ti).t1Flag
                End If
            Case "#CT2"
                length = 4
                a = "-"
                If K_GBL.ti > 0 Then
                    a = Format(K_FILE.Ktests(K_GBL.ti).t2, "####0")
                    Gflags = K_FILE.Ktests(K_GBL.ti).t2Flag
                End If
            Case "#CIE"
                length = 4
                a = "-"
                If K_GBL.ti > 0 Then
                    a = K_SUBS.Get_IE_string(K_FILE.Ktests(K_GBL.ti).IE)
                End If
            Case "#CXPAR"
                If K_GBL.ti > 0 And K_FILE.Kproc(K_GBL.fs).XParMax > 0 Then
                    If K_FILE.Ktests(K_GBL.ti).XParMax > 100 Then
                        a = Format(K_FILE.Ktests(K_GBL.ti).XPar, "####0 ")
                    ElseIf K_FILE.Ktests(K_GBL.ti).XParMax > 0 Then
                        a = Format(K_FILE.Ktests(K_GBL.ti).XPar, "##0.0 ")
                    End If
                    length = 4
                End If
            Case "#CNOTE"
                If K_GBL.ti > 0 Then
                    a = Trim(K_FILE.Ktests(K_GBL.ti).comment)
                End If
            ' An unknown code gives "#??" with flag 1, so the caller shows "#???" in the error
            ' colour.
            Case Else
                a = "#??"
                Gflags = 1
        End Select


        'Replace control characters and cut trailing spaces
        a1 = Len(a)
        If a1 > 0 And Gtx.ToUpperInvariant <> "#NOTES" And Gtx.ToUpperInvariant <> "#CRESULT" Then
            For line = 1 To a1
                If Asc(Mid(a, line, 1)) < 32 And Mid(a, line, 1) <> vbTab Then
                    Mid(a, line, 1) = Space(1)
                End If
            Next line
            a = RTrim(a)
        End If

        'Pad with leading spaces to the minimum length
        a1 = Len(a)
        If length > a1 Then
            a = Space(length - a1) & a
        End If


        Get_Values = a

        ' The bar value is capped at its maximum, so extra codes beyond the estimate do not raise
        ' an error.
        prgCnt = prgCnt + 1
        If prgCnt <= PrgBar.Maximum Then PrgBar.Value = prgCnt
    End Function

    ''' <summary>
    ''' Right-aligns txt in ll characters by adding leading spaces; text already ll characters or
    ''' longer is returned unchanged.
    ''' </summary>
    Private Function adjust(ByVal txt As String, ByVal ll As Integer) As String
        Dim l As Integer

        l = Len(txt)
        If ll > l Then
            txt = Space(ll - l) & txt
        End If

        adjust = txt
    End Function

    Private Sub Print_Dialog()

        Try

            Dim myCounter As Integer
            Dim i As Integer = 0

            ' Counts the valid pages. That count is also used as the last page of the offered
            ' range, which matches the fact that Report_Convert marks pages valid from 1 upward
            ' without gaps.
            For myCounter = 1 To 10
                If PageValid(myCounter) Then i = i + 1
            Next

            If i > 0 Then
                myPrinter.DocumentName = "TELTEFEN_Report"
                Me.PrintDialog.Document = myPrinter
                Me.PrintDialog.AllowPrintToFile = False
                Me.PrintDialog.AllowSelection = False
                Me.PrintDialog.ShowHelp = False
                ' With a single valid page, no range is offered and page ri is printed.
                If i = 1 Then
                    Me.PrintDialog.AllowSomePages = False
                Else
                    Me.PrintDialog.AllowSomePages = True
                    Me.PrintDialog.PrinterSettings.FromPage = 1
                    Me.PrintDialog.PrinterSettings.ToPage = i
                End If

                If Me.PrintDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    If i = 1 Then
                        K_GBL.PrToPage = ri
                        K_GBL.PrFromPage = ri
                        PrPageIndex = ri
                    Else
                        ' The chosen From and To page numbers map directly to tab numbers. For
                        ' example, a range of 2 to 3 prints rtb_2 and then rtb_3.
                        K_GBL.PrToPage = Me.PrintDialog.PrinterSettings.ToPage
                        K_GBL.PrFromPage = Me.PrintDialog.PrinterSettings.FromPage
                        PrPageIndex = Me.PrintDialog.PrinterSettings.FromPage
                    End If
                    ' Portrait orientation is forced here, matching the page setup dialog, which
                    ' does not allow the orientation to change.
                    myPrinter.DefaultPageSettings.Landscape = False
                    myPrinter.Print()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Public Sub myPrinter_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles myPrinter.PrintPage

        ' Prints one tab per sheet and asks for another sheet while the next page number is within
        ' K_GBL.PrToPage.
        Print(PrPageIndex, e)
        PrPageIndex = PrPageIndex + 1

        If PrPageIndex <= K_GBL.PrToPage Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

    End Sub

    ''' <summary>
    ''' Draws the whole text of the RichTextBox for page rtb_index onto the printer sheet inside the
    ''' user margins, then prints the three footer labels. Index 1 and any index not listed fall to
    ''' rtb_1.
    ''' </summary>
    Private Function Print(ByVal rtb_index As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        'Render the page's RichTextBox into the printer page
        Dim myFTR As New FORMATRANGE
        Dim charRng As New CHARRANGE
        charRng.cpMin = 0


        Dim hdcX As IntPtr
        Dim wParam As IntPtr
        Dim lParam As IntPtr
        Dim RectFx, RectAx As RECT
        Dim res As System.IntPtr
        Dim rtfPtr As IntPtr

        Select Case rtb_index
            Case 2
                rtfPtr = rtb_2.Handle
                charRng.cpMax = rtb_2.TextLength
            Case 3
                rtfPtr = rtb_3.Handle
                charRng.cpMax = rtb_3.TextLength
            Case 4
                rtfPtr = rtb_4.Handle
                charRng.cpMax = rtb_4.TextLength
            Case 5
                rtfPtr = rtb_5.Handle
                charRng.cpMax = rtb_5.TextLength
            Case 6
                rtfPtr = rtb_6.Handle
                charRng.cpMax = rtb_6.TextLength
            Case 7
                rtfPtr = rtb_7.Handle
                charRng.cpMax = rtb_7.TextLength
            Case 8
                rtfPtr = rtb_8.Handle
                charRng.cpMax = rtb_8.TextLength
            Case 9
                rtfPtr = rtb_9.Handle
                charRng.cpMax = rtb_9.TextLength
            Case 10
                rtfPtr = rtb_10.Handle
                charRng.cpMax = rtb_10.TextLength
            Case Else
                rtfPtr = rtb_1.Handle
                charRng.cpMax = rtb_1.TextLength
        End Select


        ' The drawing rectangle is the page less the margins, and the page rectangle is the full
        ' page, both in twips. For example, a left margin of 100 on a page starting at 0 gives
        ' 1440 twips.
        RectAx.Top = (e.PageBounds.Top + K_USER.MarginsTop) * AnInch
        RectAx.Left = (e.PageBounds.Left + K_USER.MarginsLeft) * AnInch
        RectAx.Right = (e.PageBounds.Right - K_USER.MarginsRight) * AnInch
        RectAx.Bottom = (e.PageBounds.Bottom - K_USER.MarginsBottom) * AnInch

        RectFx.Top = e.PageBounds.Top * AnInch
        RectFx.Left = e.PageBounds.Left * AnInch
        RectFx.Right = e.PageBounds.Right * AnInch
        RectFx.Bottom = e.PageBounds.Bottom * AnInch

        ' The device context must be released before e.Graphics draws again, which is why the
        ' footers are drawn only after ReleaseHdc.
        hdcX = e.Graphics.GetHdc

        myFTR.chrg = charRng
        myFTR.hdc = hdcX
        myFTR.hdcTarget = hdcX
        myFTR.rc = RectAx
        myFTR.rcPage = RectFx

        res = IntPtr.Zero
        wParam = IntPtr.Zero
        ' A wParam of 1 asks the control to draw the range, not just measure it.
        wParam = New IntPtr(1)

        lParam = IntPtr.Zero

        ' FORMATRANGE is copied into unmanaged memory for the message, and the memory is freed
        ' right after SendMessage returns.
        lParam = System.Runtime.InteropServices.Marshal.AllocCoTaskMem(Marshal.SizeOf(myFTR))
        System.Runtime.InteropServices.Marshal.StructureToPtr(myFTR, lParam, False)
        res = SendMessage(rtfPtr, EM_FORMATRANGE, wParam, lParam)
        Marshal.FreeCoTaskMem(lParam)
        e.Graphics.ReleaseHdc(hdcX)

        Dim txt As String = ""
        Dim align As Integer = 0

        ' These values are in hundredths of an inch, the units e.Graphics uses here. The footer
        ' text is centred vertically on the bottom margin line.
        prTop = e.PageBounds.Top + K_USER.MarginsTop
        prLeft = e.PageBounds.Left + K_USER.MarginsLeft
        prRight = e.PageBounds.Right - K_USER.MarginsRight
        prBottom = e.PageBounds.Bottom - K_USER.MarginsBottom

        'page footer
        If lbLeft.Text.Length > 0 Then Print_Text(e.Graphics, lbLeft.Text, 0, prLeft, prBottom, prFont)

        ' The centre footer is placed at the midpoint between the left and right margins.
        If lbCenter.Text.Length > 0 Then Print_Text(e.Graphics, lbCenter.Text, 2, (prLeft + prRight) \ 2, prBottom, prFont)

        If lbRight.Text.Length > 0 Then Print_Text(e.Graphics, lbRight.Text, 1, prRight, prBottom, prFont)

        ' EM_FORMATRANGE returns the index of the first character that did not fit;
        ' myPrinter_PrintPage does not use it.
        Return res.ToInt32

    End Function

    ''' <summary>
    ''' align 1 puts the right edge at Xposition, align 2 centres the text on it, and any other
    ''' value puts the left edge there. The text is centred vertically on Yposition. For example,
    ''' text 200 wide with align 2 at 400 starts at 300.
    ''' </summary>
    Private Sub Print_Text(ByRef obj As System.Drawing.Graphics, ByVal txt As String, ByVal align As Integer, ByVal Xposition As Single, ByVal Yposition As Single, ByRef txtFont As System.Drawing.Font)
        On Error Resume Next
        Dim Xpos, Ypos As Single

        Dim textSize As SizeF = obj.MeasureString(txt, txtFont)

        Select Case align
            Case 1 'right
                Xpos = Xposition - textSize.Width
            Case 2 'center
                Xpos = Xposition - 0.5 * textSize.Width
            Case Else 'left
                Xpos = Xposition
        End Select

        Ypos = Yposition - 0.5 * textSize.Height
        obj.DrawString(txt, txtFont, prBrushBlack, Xpos, Ypos)

    End Sub


    'TabControl

    Private Sub TabControl_Selecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl.Selecting
        Try
            ' Selection is cancelled when the page for the current tab index plus one has not been
            ' filled yet.
            Dim i As Integer = TabControl.SelectedIndex + 1
            If PageValid(i) = False Then
                e.Cancel = True
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Shows the colour dialog starting from an OLE colour integer and returns the chosen colour in
    ''' the same form. On cancel or an exception, the original value comes back and the user
    ''' settings are not marked modified.
    ''' </summary>
    Public Function Color_Dialog(ByVal myColor As Integer) As Integer
        Dim ret_val As Integer = myColor
        Try
            With ColorDialog
                .AllowFullOpen = True
                .AnyColor = True
                .Color = ColorTranslator.FromOle(myColor)
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ret_val = ColorTranslator.ToOle(.Color)
                    K_USER.USER_modified = True
                End If
            End With
        Catch ex As Exception

        End Try
        Return ret_val
    End Function

    Private Sub CmdPrint_Click(sender As System.Object, e As System.EventArgs) Handles CmdPrint.Click
        Print_Dialog()
    End Sub

    Private Sub CmdCopy_Click(sender As System.Object, e As System.EventArgs) Handles CmdCopy.Click
        Try
            ' Only filled pages can be copied; otherwise a beep signals that there is nothing to
            ' copy.
            Dim temp As Integer = TabControl.SelectedIndex + 1
            If PageValid(temp) = False Then
                Beep()
                Exit Sub
            End If
            ' The clipboard is cleared first, so the page's RTF is the only format left on it.
            My.Computer.Clipboard.Clear()
            Select Case temp
                Case 1
                    My.Computer.Clipboard.SetText(rtb_1.Rtf, System.Windows.Forms.TextDataFormat.Rtf)
                Case 2
                    My.Computer.Clipboard.SetText(rtb_2.Rtf, System.Windows.Forms.TextDataFormat.Rtf)
                Case 3
                    My.Computer.Clipboard.SetText(rtb_3.Rtf, System.Windows.Forms.TextDataFormat.Rtf)
                Case 4
                    My.Computer.Clipboard.SetText(rtb_4.Rtf, System.Windows.Forms.TextDataFormat.Rtf)
                Case 5
                    My.Computer.Clipboard.SetText(rtb_5.Rtf, System.Windows.Forms.TextDataFormat.Rtf)
                Case 6
                    My.Computer.Clipboard.SetText(rtb_6.Rtf, System.Windows.Forms.TextDataFormat.Rtf)
                Case 7
                    My.Computer.Clipboard.SetText(rtb_7.Rtf, System.Windows.Forms.TextDataFormat.Rtf)
                Case 8
                    My.Computer.Clipboard.SetText(rtb_8.Rtf, System.Windows.Forms.TextDataFormat.Rtf)
                Case 9
                    My.Computer.Clipboard.SetText(rtb_9.Rtf, System.Windows.Forms.TextDataFormat.Rtf)
                Case 10
                    My.Computer.Clipboard.SetText(rtb_10.Rtf, System.Windows.Forms.TextDataFormat.Rtf)
            End Select
            If K_USER.HelpLang = 1 Then
                MsgBox("Seite in der Zwischenablage im Rtf-Format", MsgBoxStyle.Information)
            Else
                MsgBox("Page on the clipboard in Rtf format", MsgBoxStyle.Information)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CmdPage_Click(sender As System.Object, e As System.EventArgs) Handles CmdPage.Click
        ' Margins are in hundredths of an inch and start from the stored user values. Only an OK
        ' result writes the edited margins back and marks the user settings as changed.
        Dim PS As New PageSettings
        PS.Margins.Top = K_USER.MarginsTop
        PS.Margins.Left = K_USER.MarginsLeft
        PS.Margins.Right = K_USER.MarginsRight
        PS.Margins.Bottom = K_USER.MarginsBottom

        With PageSetupDialog
            .AllowMargins = True
            .AllowOrientation = False
            .AllowPaper = True
            .AllowPrinter = True
            .Document = myPrinter
            .EnableMetric = True
            .PageSettings = PS
            .ShowHelp = False
            .ShowNetwork = False
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                K_USER.MarginsTop = .PageSettings.Margins.Top
                K_USER.MarginsLeft = .PageSettings.Margins.Left
                K_USER.MarginsRight = .PageSettings.Margins.Right
                K_USER.MarginsBottom = .PageSettings.Margins.Bottom
                K_USER.USER_modified = True
            End If
        End With


    End Sub


End Class
