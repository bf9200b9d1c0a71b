' Form that lists 160 parameter addresses (G00 to Z07) with their descriptions in the grid fg,
' then fills in each value in decimal and hex, one row per BackColorChanged event of the Trigger
' control, by calling GetVar with a bank letter and an index. On load, TELTEFEN_Pars fills Pars.
' Refresh_Grid then has Show_ParShort and Init_Grid build the grid from Pars and resets Loadstep
' to 0. Only after that is FormLoaded set, so polling cannot start on an unbuilt grid. Loadstep,
' FormLoaded, DataLoaded and busy are the state shared by loading, polling, editing and closing;
' editing a value cell passes the new value through SendVar and rewrites both value columns.
Imports Microsoft.VisualBasic.Compatibility
Imports System.Convert
Friend Class K_VARS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of parameters. Pars uses indices 1 to row_max, and the grid shows them in rows 0 to
    ''' row_max-1 plus one blank row at index row_max. Polling stops once Loadstep reaches this
    ''' value, and psw holds it while the form is open.
    ''' </summary>
    Private Const row_max As Integer = 160

    ''' <summary>
    ''' One parameter. addr is a three-character address such as "L02", a bank letter plus two hex
    ''' digits, which fg_CellEndEdit splits back into vx and n; descr is the text shown in column 3.
    ''' </summary>
    Structure VarsStruct
        Dim addr As String          ' par_nr
        Dim descr As String         ' explanation
    End Structure

    ''' <summary>
    ''' Indices run 0 to 160; TELTEFEN_Pars fills 1 to 160 and index 0 is never used.
    ''' </summary>
    Public Pars(row_max) As VarsStruct

    '-----------------------------------------------------------------------------------------------------------------------------------
    Dim prev_psw As Short
    ''' <summary>
    ''' Next grid row to poll: 0 to row_max-1 while loading, row_max once every row is read, and -1
    ''' after closing so Trigger_BackColorChanged returns at once.
    ''' </summary>
    Private Loadstep As Integer

    ''' <summary>
    ''' Name of the selected tab page; "tpar" is the only value assigned here, on load and on close.
    ''' </summary>
    Dim tabsel As String
    ''' <summary>
    ''' True while Refresh_Grid rebuilds the grid; Trigger_BackColorChanged returns at once
    ''' meanwhile, so no value is written into rows that are being replaced.
    ''' </summary>
    Dim busy As Boolean
    '----------------------------------------------------------------------------------------------------
    Private Sub K_VARS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' psw is saved and set to row_max for as long as this form is open; K_VARS_FormClosing
        ' writes the saved value back.
        prev_psw = psw
        psw = row_max

        Me.Text = " TELTEFEN 7.1   (" & Trim(Str(row_max)) & ")"
        ' Placed at 5% of the screen height with its right edge on MainRight; for example, a
        ' 1080-pixel-high screen gives Top 54.
        Me.Top = 0.05 * MScreen.Height
        Me.Left = MainRight - Me.Width
        Me.Height = MaxHeight

        ' Grid and tab control fill the client area left of pnlCmd: their width is the client
        ' width minus a left margin on both sides and the panel width.
        fg.Height = Me.DisplayRectangle.Height - fg.Top - 9
        fg.Width = Me.DisplayRectangle.Width - 2 * fg.Left - pnlCmd.Width
        myTab.Height = Me.DisplayRectangle.Height - myTab.Top - 5
        myTab.Width = Me.DisplayRectangle.Width - 2 * myTab.Left - pnlCmd.Width

        pnlCmd.Height = Me.DisplayRectangle.Height - 5
        ' ComIcon and the counter Cnt share one row near the bottom of the command panel.
        ComIcon.Top = pnlCmd.Height - ComIcon.Height - 12
        Cnt.Top = ComIcon.Top
        Init_Panel(pnlCmd, False)

        Refresh()
        ' German tool tips are set only when HelpLang is 1.
        If HelpLang = 1 Then
            ToolTip1.SetToolTip(CmdRefresh, " neu lesen ")
            ToolTip1.SetToolTip(ComIcon, " keine Verbindung ")
        End If
        myTab.SelectedTab = tpar
        tabsel = "tpar"

        ' Order matters here. Pars must be filled before Refresh_Grid copies it into the grid.
        ' FormLoaded, which Trigger_BackColorChanged requires, is set last so no poll runs before
        ' the rows exist.
        TELTEFEN_Pars()
        Refresh_Grid()

        FormLoaded = True

    End Sub
    '----------------------------------------------------------------------------------------------------
    Dim FormLoaded As Boolean = False
    ''' <summary>
    ''' FormLoaded (above) blocks polling until K_VARS_Load finishes. DataLoaded becomes True once
    ''' all row_max values are read, which stops polling and allows cell edits to be sent.
    ''' </summary>
    Dim DataLoaded As Boolean = False
    '******************************************************************************************
    Private Sub K_VARS_FormClosing(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Resets the view and flags so a reopened form starts on the first tab with polling off
        ' until its load completes; Loadstep -1 also blocks any Trigger event that arrives after
        ' this point.
        myTab.SelectedTab = tpar
        tabsel = "tpar"
        FormLoaded = False
        DataLoaded = False

        Loadstep = -1
        ' Restores the psw value saved in K_VARS_Load.
        psw = prev_psw

    End Sub
    '******************************************************************************************
    Private Sub CmdRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
                                                        Handles CmdRefresh.Click
        ' Restarts polling from row 0 without rebuilding the grid, so old values stay visible
        ' until each row is read again; the next Trigger event picks up Loadstep 0.
        DataLoaded = False
        Loadstep = 0
        Cnt.Text = ""
        Cnt.Visible = True

    End Sub
    '******************************************************************************************
    Protected Overrides Sub OnKeyDown(ByVal kea As System.Windows.Forms.KeyEventArgs)
        '---------------------------------------------------------------------------------------
        'on ESC: close the form ...
        '---------------------------------------------------------------------------------------
        Select Case kea.KeyCode
            Case Keys.Escape
                Close()
        End Select

    End Sub
    '******************************************************************************************
    Private Sub Trigger_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Trigger.BackColorChanged
        On Error Resume Next

        ' Polls only when commState is 0 or 2, the form has finished loading and not every row is
        ' read yet. Each event handles at most one row, so a full load takes row_max successful
        ' events.
        If ((commState = 2) Or (commState = 0)) And FormLoaded And Not (DataLoaded) Then

            ' Skipped while Refresh_Grid rebuilds the grid, and for Loadstep -1 set on closing.
            If busy Then Exit Sub

            If Loadstep < 0 Then Exit Sub
            If Loadstep > row_max Then Exit Sub

            ' Maps the row to a bank letter and an index 0 to 7, eight rows per letter from G to
            ' Z, in the same order TELTEFEN_Pars uses. For example, Loadstep 42 falls in 40 To 47
            ' and gives vx "L" and n 2; row 42 shows Pars(43), address L02.
            Select Case Loadstep

                Case 0 To 7
                    vx = "G"
                    n = Loadstep
                Case 8 To 15
                    vx = "H"
                    n = Loadstep - 8
                Case 16 To 23
                    vx = "I"
                    n = Loadstep - 16
                Case 24 To 31
                    vx = "J"
                    n = Loadstep - 24
                Case 32 To 39
                    vx = "K"
                    n = Loadstep - 32
                Case 40 To 47
                    vx = "L"
                    n = Loadstep - 40
                Case 48 To 55
                    vx = "M"
                    n = Loadstep - 48
                Case 56 To 63
                    vx = "N"
                    n = Loadstep - 56
                Case 64 To 71
                    vx = "O"
                    n = Loadstep - 64
                Case 72 To 79
                    vx = "P"
                    n = Loadstep - 72
                Case 80 To 87
                    vx = "Q"
                    n = Loadstep - 80
                Case 88 To 95
                    vx = "R"
                    n = Loadstep - 88
                Case 96 To 103
                    vx = "S"
                    n = Loadstep - 96
                Case 104 To 111
                    vx = "T"
                    n = Loadstep - 104
                Case 112 To 119
                    vx = "U"
                    n = Loadstep - 112
                Case 120 To 127
                    vx = "V"
                    n = Loadstep - 120
                Case 128 To 135
                    vx = "W"
                    n = Loadstep - 128
                Case 136 To 143
                    vx = "X"
                    n = Loadstep - 136
                Case 144 To 151
                    vx = "Y"
                    n = Loadstep - 144
                Case 152 To 159
                    vx = "Z"
                    n = Loadstep - 152
            End Select

            ' GetVar works on the vx and n set above; its outcome is read from comm, and on comm =
            ' 1 the value is read from vw and hx.
            GetVar()

            If comm = 1 Then
                ' On success the value goes into column 1 as decimal and into column 2 as hex
                ' padded by Stuff to four characters, each with a trailing space. Only then does
                ' Loadstep advance, so a failed row is retried on the next event.
                fg.Rows(Loadstep).Cells(1).Value = CStr(vw) + " "
                fg.Rows(Loadstep).Cells(2).Value = Stuff(hx, 4) + " "

                Cnt.Text = CStr(Loadstep)
                Loadstep = Loadstep + 1

                ' After row 159 Loadstep becomes 160, polling ends and the counter is hidden.
                If Loadstep >= row_max Then
                    DataLoaded = True
                    Cnt.Visible = False
                End If
            End If

            ' Failures in a row are counted in commCnt. The third one shows ComIcon and commCnt is
            ' held at 2, so each further failure keeps the icon visible; one success resets the
            ' count and hides it.
            If comm <> 1 Then
                commCnt = commCnt + 1
                If commCnt > 2 Then
                    commCnt = 2
                    ComIcon.Visible = True
                End If
            Else
                commCnt = 0
                ComIcon.Visible = False
            End If

        End If

    End Sub
    ''' <summary>
    ''' Trimmed cell text captured when editing starts; fg_CellEndEdit compares against it so an
    ''' unchanged value is not sent.
    ''' </summary>
    Dim edit_value As String = ""
    '******************************************************************************************
    Private Sub fg_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles fg.CellBeginEdit

        ' Value cells carry a trailing space, so the text is trimmed to match the trimmed text
        ' read back after the edit.
        If fg.CurrentCell.Value IsNot Nothing Then edit_value = fg.CurrentCell.Value.ToString.Trim Else edit_value = ""

    End Sub
    '******************************************************************************************
    Private Sub fg_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles fg.CellEndEdit

        Dim row, col As Integer
        Dim st As String

        ' While polling is still running, nothing is sent and the typed text stays in the cell as
        ' entered.
        If FormLoaded And Not (DataLoaded) Then
            MsgBox("Please wait until all data loaded ...", MsgBoxStyle.Information)
            Exit Sub
        End If

        Try
            row = e.RowIndex            ' current
            col = e.ColumnIndex         ' current

            ' Only column 1 (decimal) and column 2 (hex) send values; edits to the address or
            ' description column are left as typed.
            If col < 1 Then Exit Sub
            If col > 2 Then Exit Sub

            ' A cleared cell sends zero as "00"; otherwise nothing happens when the trimmed text
            ' equals edit_value.
            If fg.Rows(row).Cells(col).Value Is Nothing Then
                st = "00"
            Else
                st = fg.Rows(row).Cells(col).Value.ToString.Trim
                If st = edit_value Then Exit Sub
            End If

            ' Column 1 text is parsed by GetShort and column 2 text by HexToShort; any exception
            ' from these calls ends in the Catch below.
            If col = 1 Then vw = GetShort(st) Else vw = HexToShort(st)

            If fg.Rows(row).Cells(0).Value IsNot Nothing Then

                st = fg.Rows(row).Cells(0).Value.ToString.Trim
                ' The address is split into its letter and two hex digits. For example, "L02"
                ' gives vx "L" and n from "&H02", the same pair Trigger_BackColorChanged builds
                ' for that row. The blank last row has no address and is skipped.
                n = "&H" + st.Substring(1, 2)
                vx = st.Substring(0, 1)

                SendVar()

                ' After a successful send both value columns are rewritten from vw, so the column
                ' that was not edited shows the same value in its own notation. For example,
                ' typing 255 in column 1 puts the hex of 255, padded by Stuff, into column 2.
                If comm = 1 Then
                    fg.Rows(row).Cells(1).Value = CStr(vw) + " "
                    fg.Rows(row).Cells(2).Value = Stuff(IntegerToHex(vw), 4) + " "
                End If

            End If

        Catch exc As Exception
            ' Any exception ends here with a notice; this includes a number that cannot be parsed
            ' or an address shorter than three characters, which makes Substring throw.
            MsgBox("Input data !", MsgBoxStyle.Information, "Check")
            Exit Sub
        End Try

    End Sub
    '******************************************************************************************
    Private Sub Init_Grid()
        On Error Resume Next

        Dim i, j As Integer
        Dim Scal As Double

        With fg
            ' Column widths are in units of 1/115 of the grid width, and 15+20+20+60 = 115, so the
            ' four columns together fill the grid. A 575-pixel grid gives Scal 5 and widths 75,
            ' 100, 100 and 300.
            Scal = fg.Width / 115

            .SuspendLayout()
            .Rows.Clear()
            ' row_max parameter rows plus one extra row at index row_max, which is styled blank
            ' below and has read-only value cells.
            .Rows.Add(161)

            ' default column width is 90
            .Columns(0).Width = 15 * Scal
            .Columns(1).Width = 20 * Scal
            .Columns(2).Width = 20 * Scal
            .Columns(3).Width = 60 * Scal

            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            ' j runs from 1 to 16 and wraps, so address cells alternate orange and yellow every
            ' eight rows: rows 0-7 (G) orange, 8-15 (H) yellow, 16-23 (I) orange, and so on, one
            ' colour block per bank letter.
            j = 0
            For i = 0 To row_max - 1
                .Rows(i).Height = layer_height
                j = j + 1
                If j <= 8 Then
                    .Rows(i).Cells(0).Style = Style_orange
                Else
                    .Rows(i).Cells(0).Style = Style_yellow
                End If
                If j = 16 Then j = 0

                .Rows(i).Cells(1).Style = Style_white_right
                .Rows(i).Cells(2).Style = Style_white_right
                .Rows(i).Cells(3).Style = Style_Lyellow_left


            Next

            .Rows(row_max).Cells(0).Style = Style_empty
            .Rows(row_max).Cells(1).Style = Style_empty
            .Rows(row_max).Cells(2).Style = Style_empty
            .Rows(row_max).Cells(3).Style = Style_empty

            .Rows(row_max).Cells(1).ReadOnly = True
            .Rows(row_max).Cells(2).ReadOnly = True

            ' Scrolls back to the top after the rows are recreated.
            .FirstDisplayedCell = .Rows(0).Cells(0)

            .ResumeLayout()
            .Visible = True

        End With

    End Sub
    '******************************************************************************************
    Private Sub Refresh_Grid()

        ' DataLoaded False and Loadstep 0 restart polling. busy keeps Trigger_BackColorChanged out
        ' while Show_ParShort rebuilds the grid, and comm is preset to 1 before the first poll.
        DataLoaded = False

        busy = True

        Show_ParShort()

        Cnt.Text = ""
        Cnt.Visible = True
        comm = 1
        Loadstep = 0

        busy = False

    End Sub
    '----------------------------------------------------------------------------------------------------
    Private Sub Show_ParShort()
        On Error Resume Next
        Dim i As Integer

        ' Init_Grid clears and recreates every row, so values from a previous load are gone.
        Init_Grid()

        With fg
            .SuspendLayout()

            ' Pars index i goes to grid row i-1 because Pars starts at 1 and grid rows start at 0;
            ' the value columns stay empty until polling fills them.
            For i = 1 To row_max

                .Rows(i - 1).Cells(0).Value = Pars(i).addr
                .Rows(i - 1).Cells(1).Value = ""
                .Rows(i - 1).Cells(2).Value = ""
                .Rows(i - 1).Cells(3).Value = " " + Pars(i).descr

            Next

            .ResumeLayout()
        End With
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------
    Private Sub TELTEFEN_Pars()

        ' Entries are added in address order, G00 to G07, then H00 to H07, up to Z07: twenty
        ' letters of eight each, 160 in all. i is raised before each entry, so the first lands in
        ' Pars(1). This order is what lets Trigger_BackColorChanged turn a row number into a
        ' letter and index.
        Dim i As Integer

        ' Version 7.1

        i = 0

        i = i + 1
        Pars(i).addr = "G00"
        Pars(i).descr = "0=20L,  1=1m3 vessel"

        i = i + 1
        Pars(i).addr = "G01"
        Pars(i).descr = "initial pressure (1)"

        i = i + 1
        Pars(i).addr = "G02"
        Pars(i).descr = "initial pressure (2)"

        i = i + 1
        Pars(i).addr = "G03"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "G04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "G05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "G06"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "G07"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "H00"
        Pars(i).descr = "press. at ignition (1&2)"

        i = i + 1
        Pars(i).addr = "H01"
        Pars(i).descr = "press. at ignition (1)  "

        i = i + 1
        Pars(i).addr = "H02"
        Pars(i).descr = "press. at ignition (2)  "

        i = i + 1
        Pars(i).addr = "H03"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "H04"
        Pars(i).descr = "G1 + .05 bar (temporary)"

        i = i + 1
        Pars(i).addr = "H05"
        Pars(i).descr = "G2 + .05 bar (temporary)"

        i = i + 1
        Pars(i).addr = "H06"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "H07"
        Pars(i).descr = ""


        i = i + 1
        Pars(i).addr = "I00"
        Pars(i).descr = "input port"

        i = i + 1
        Pars(i).addr = "I01"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "I02"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "I03"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "I04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "I05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "I06"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "I07"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "J00"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "J01"
        Pars(i).descr = "offset of ADC-1"

        i = i + 1
        Pars(i).addr = "J02"
        Pars(i).descr = "offset of ADC-2"

        i = i + 1
        Pars(i).addr = "J03"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "J04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "J05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "J06"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "J07"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "K00"
        Pars(i).descr = "command"

        i = i + 1
        Pars(i).addr = "K01"
        Pars(i).descr = "* return"

        i = i + 1
        Pars(i).addr = "K02"
        Pars(i).descr = "* return"

        i = i + 1
        Pars(i).addr = "K03"
        Pars(i).descr = "* return"

        i = i + 1
        Pars(i).addr = "K04"
        Pars(i).descr = "* return"

        i = i + 1
        Pars(i).addr = "K05"
        Pars(i).descr = "* return"

        i = i + 1
        Pars(i).addr = "K06"
        Pars(i).descr = "* return"

        i = i + 1
        Pars(i).addr = "K07"
        Pars(i).descr = "* return"

        ' The L bank fills Pars 41 to 48, shown in grid rows 40 to 47 and polled at Loadstep 40 to
        ' 47.
        i = i + 1
        Pars(i).addr = "L00"
        Pars(i).descr = "sensor  : 0=rel,  1=abs"

        i = i + 1
        Pars(i).addr = "L01"
        Pars(i).descr = "adjusted: 0=none, 3=both"

        i = i + 1
        Pars(i).addr = "L02"
        Pars(i).descr = "adjust 0: pressure P0 [mbar]"

        i = i + 1
        Pars(i).addr = "L03"
        Pars(i).descr = "          ADC of channel (1)"

        i = i + 1
        Pars(i).addr = "L04"
        Pars(i).descr = "          ADC of channel (2)"

        i = i + 1
        Pars(i).addr = "L05"
        Pars(i).descr = "adjust 1: pressure P1 [mbar]"

        i = i + 1
        Pars(i).addr = "L06"
        Pars(i).descr = "          ADC of channel (1)"

        i = i + 1
        Pars(i).addr = "L07"
        Pars(i).descr = "          ADC of channel (2)"

        i = i + 1
        Pars(i).addr = "M00"
        Pars(i).descr = "inflexion X below 50ms (1)"

        i = i + 1
        Pars(i).addr = "M01"
        Pars(i).descr = "inflexion X below 50ms (2)"

        i = i + 1
        Pars(i).addr = "M02"
        Pars(i).descr = "inflexion X above 50ms (1)"

        i = i + 1
        Pars(i).addr = "M03"
        Pars(i).descr = "inflexion X above 50ms (2)"

        i = i + 1
        Pars(i).addr = "M04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "M05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "M06"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "M07"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "N00"
        Pars(i).descr = "inflexion Y below 50ms (1)"

        i = i + 1
        Pars(i).addr = "N01"
        Pars(i).descr = "inflexion Y below 50ms (2)"

        i = i + 1
        Pars(i).addr = "N02"
        Pars(i).descr = "inflexion Y above 50ms (1)"

        i = i + 1
        Pars(i).addr = "N03"
        Pars(i).descr = "inflexion Y above 50ms (2)"

        i = i + 1
        Pars(i).addr = "N04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "N05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "N06"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "N07"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "O00"
        Pars(i).descr = "output port"

        i = i + 1
        Pars(i).addr = "O01"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "O02"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "O03"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "O04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "O05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "O06"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "O07"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "P00"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "P01"
        Pars(i).descr = "max. pressure Pmax (1)"

        i = i + 1
        Pars(i).addr = "P02"
        Pars(i).descr = "max. pressure Pmax (2)"

        i = i + 1
        Pars(i).addr = "P03"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "P04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "P05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "P06"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "P07"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "Q00"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "Q01"
        Pars(i).descr = "time of Pmax (1)"

        i = i + 1
        Pars(i).addr = "Q02"
        Pars(i).descr = "time of Pmax (2)"

        i = i + 1
        Pars(i).addr = "Q03"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "Q04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "Q05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "Q06"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "Q07"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "R00"
        Pars(i).descr = "rate (dP/dt) below 50ms (1)"

        i = i + 1
        Pars(i).addr = "R01"
        Pars(i).descr = "rate (dP/dt) below 50ms (2)"

        i = i + 1
        Pars(i).addr = "R02"
        Pars(i).descr = "rate (dP/dt) above 50ms (1)"

        i = i + 1
        Pars(i).addr = "R03"
        Pars(i).descr = "rate (dP/dt) above 50ms (2)"

        i = i + 1
        Pars(i).addr = "R04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "R05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "R06"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "R07"
        Pars(i).descr = ""

        ' The S bank fills Pars 97 to 104, shown in grid rows 96 to 103 and polled at Loadstep 96
        ' to 103.
        i = i + 1
        Pars(i).addr = "S00"
        Pars(i).descr = "scale (200, 500, 1000, 2000ms)"

        i = i + 1
        Pars(i).addr = "S01"
        Pars(i).descr = "number of data  (norm. 25) "

        i = i + 1
        Pars(i).addr = "S02"
        Pars(i).descr = "skip given number of bytes "

        i = i + 1
        Pars(i).addr = "S03"
        Pars(i).descr = "increment for offset "

        i = i + 1
        Pars(i).addr = "S04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "S05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "S06"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "S07"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "T00"
        Pars(i).descr = "tv set value [0.2ms]"

        i = i + 1
        Pars(i).addr = "T01"
        Pars(i).descr = "start of pressure rise (1)"

        i = i + 1
        Pars(i).addr = "T02"
        Pars(i).descr = "start of pressure rise (2)"

        i = i + 1
        Pars(i).addr = "T03"
        Pars(i).descr = "ignition delay"

        i = i + 1
        Pars(i).addr = "T04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "T05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "T06"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "T07"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "U00"
        Pars(i).descr = "U0=0: pen up"

        i = i + 1
        Pars(i).addr = "U01"
        Pars(i).descr = "output for DAC "

        i = i + 1
        Pars(i).addr = "U02"
        Pars(i).descr = "factor for readout"

        i = i + 1
        Pars(i).addr = "U03"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "U04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "U05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "U06"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "U07"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "V00"
        Pars(i).descr = "V0=0: reset charge amplifiers"

        i = i + 1
        Pars(i).addr = "V01"
        Pars(i).descr = "output of ampl. (1)  adjusted"

        i = i + 1
        Pars(i).addr = "V02"
        Pars(i).descr = "output of ampl. (2)  adjusted"

        i = i + 1
        Pars(i).addr = "V03"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "V04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "V05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "V06"
        Pars(i).descr = "commtest (new)"

        i = i + 1
        Pars(i).addr = "V07"
        Pars(i).descr = "commtest (new)"

        i = i + 1
        Pars(i).addr = "W00"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "W01"
        Pars(i).descr = "output of ampl. (1) unadj."

        i = i + 1
        Pars(i).addr = "W02"
        Pars(i).descr = "output of ampl. (2) unadj."

        i = i + 1
        Pars(i).addr = "W03"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "W04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "W05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "W06"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "W07"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "X00"
        Pars(i).descr = "sensor  : 0=rel,  1=abs"

        i = i + 1
        Pars(i).addr = "X01"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "X02"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "X03"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "X04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "X05"
        Pars(i).descr = "Serial No - high"

        i = i + 1
        Pars(i).addr = "X06"
        Pars(i).descr = "Serial No - low "

        i = i + 1
        Pars(i).addr = "X07"
        Pars(i).descr = "Unit No"

        i = i + 1
        Pars(i).addr = "Y00"
        Pars(i).descr = "Setup:   Date dd,mm"

        i = i + 1
        Pars(i).addr = "Y01"
        Pars(i).descr = "Setup:   Date yy"

        i = i + 1
        Pars(i).addr = "Y02"
        Pars(i).descr = "Setup:   Name"

        i = i + 1
        Pars(i).addr = "Y03"
        Pars(i).descr = "Check:   Date dd,mm"

        i = i + 1
        Pars(i).addr = "Y04"
        Pars(i).descr = "Check:   Date yy"

        i = i + 1
        Pars(i).addr = "Y05"
        Pars(i).descr = "Check:   Name"

        i = i + 1
        Pars(i).addr = "Y06"
        Pars(i).descr = "Check:   Type"

        i = i + 1
        Pars(i).addr = "Y07"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "Z00"
        Pars(i).descr = "Flag, mailbox"

        i = i + 1
        Pars(i).addr = "Z01"
        Pars(i).descr = "Version of EPROM"

        i = i + 1
        Pars(i).addr = "Z02"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "Z03"
        Pars(i).descr = "commtest (old)"

        i = i + 1
        Pars(i).addr = "Z04"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "Z05"
        Pars(i).descr = ""

        i = i + 1
        Pars(i).addr = "Z06"
        Pars(i).descr = ""

        ' The last entry lands in Pars(160), the top index of Pars. One more entry here would go
        ' past the array bound and raise an exception, since this Sub has no error handler.
        i = i + 1
        Pars(i).addr = "Z07"
        Pars(i).descr = ""

    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------
    Public Sub New()
        MyBase.New()
        ' The new form becomes the default instance only if none exists yet and either DefInstance
        ' is constructing it or this form is the entry point's declaring type.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' EntryPoint is Nothing in an assembly with no entry point; any error here is
                ' swallowed and no default instance is set.
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns the default form and creates a new one if none exists or the last was disposed, so a
    ''' caller after the form was closed and disposed gets a fresh form that runs its own load.
    ''' </summary>
    Public Shared Property DefInstance() As K_VARS
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' Tells the constructor to register itself as the default instance.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New K_VARS()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As K_VARS)
            ' Replaces the default instance directly; if Nothing is set, the next Get creates a
            ' new form.
            m_vb6FormDefInstance = value
        End Set
    End Property
    ''' <summary>
    ''' Shared by all K_VARS instances; holds the form that DefInstance returns.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As K_VARS
    Private Shared m_InitializingDefInstance As Boolean
End Class
