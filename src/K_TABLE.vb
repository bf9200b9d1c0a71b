Option Strict Off
Option Explicit On

Module K_TABLE
    '
    'Cursor bitmap for plotting
    Private cmd_Bmp As Bitmap
    Private cmd_Grf As Graphics
    '
    Private Es_Bmp(6) As Bitmap
    Private Es_Grf(6) As Graphics
    Private PenEs As New Pen(Color.Maroon)
    Public Const cCurve = 0
    Public Const cCheck = 1
    Public Const cTestn = 2
    Public Const cSerie = 3
    Public Const cConc = 4
    Public Const cPm = 5
    Public Const cdPdt = 6
    Public Const cTv = 7
    Public Const cIE = 8
    Public Const cXPar = 9
    Public Const cComnt = 10

    ''' <summary>
    ''' Sizes the table to fit whole rows and scales the columns so their relative units
    ''' (11+11+13+13+15*5+20+86 = 229) fill the grid width. It then lines the unit labels lbF4 to
    ''' lbF9 up under the numeric columns from cConc to cXPar. layer_height, set here, is the row
    ''' height that Add_test_row later gives every row.
    ''' </summary>
    Sub Init_Table()
        'On Error Resume Next
        Dim total_w As Integer, font_scale As Double
        Dim lines As Integer
        Dim b4, b5, b6, b7, b8, b9 As Integer

        'Table
        layer_height = K_MAIN.lbDate.Height
        With K_MAIN.fgTable
            ' Integer division gives the number of whole rows that fit, for example a height of
            ' 410 with 20-pixel rows gives 20.
            lines = .Height \ layer_height
            ' One width unit in pixels, for example a grid 916 wide gives 4, so the comment column
            ' becomes 86 * 4 = 344.
            font_scale = .Width / 229
            .Rows.Clear()
            .Columns(cCurve).Width = 11 * font_scale
            .Columns(cCheck).Width = 11 * font_scale
            .Columns(cTestn).Width = 13 * font_scale
            .Columns(cSerie).Width = 13 * font_scale
            .Columns(cConc).Width = 15 * font_scale
            .Columns(cPm).Width = 15 * font_scale
            .Columns(cdPdt).Width = 15 * font_scale
            .Columns(cTv).Width = 15 * font_scale
            .Columns(cIE).Width = 15 * font_scale
            .Columns(cXPar).Width = 20 * font_scale
            .Columns(cComnt).Width = 86 * font_scale

            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(cCheck).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(cTestn).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(cSerie).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(cConc).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(cPm).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(cdPdt).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(cTv).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(cIE).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(cXPar).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(cComnt).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            ' Snaps the grid height to whole rows, with the header taking the place of one row: 20
            ' rows of 20 plus a 25 header gives 400 + 25 - 20 = 405.
            .Height = lines * layer_height + .ColumnHeadersHeight - layer_height
            ' The widths are read back after assignment so the labels use the integer pixel widths
            ' the grid actually holds, not the scaled doubles.
            b4 = .Columns(cConc).Width
            b5 = .Columns(cPm).Width
            b6 = .Columns(cdPdt).Width
            b7 = .Columns(cTv).Width
            b8 = .Columns(cIE).Width
            b9 = .Columns(cXPar).Width
            ' total_w is the left edge of the cConc column, the sum of the four columns before it.
            total_w = .Columns(cCurve).Width + .Columns(cCheck).Width + .Columns(cTestn).Width + .Columns(cSerie).Width
        End With
        'Resize pnlTable
        With K_MAIN
            .pnlTable.Left = .fgTable.Left + 1
            .pnlTable.Width = .fgTable.Width + 2
            ' The panel sits directly under the grid, one pixel in and down, so its labels appear
            ' as a second header row below the last table row.
            .pnlTable.Top = .fgTable.Top + .fgTable.Height + 1

            ' Each label starts where the previous one ends, so lbF4 to lbF9 stay aligned with the
            ' columns cConc to cXPar.
            .lbF4.Left = total_w
            .lbF5.Left = total_w + b4
            .lbF6.Left = total_w + b4 + b5
            .lbF7.Left = total_w + b4 + b5 + b6
            .lbF8.Left = total_w + b4 + b5 + b6 + b7
            .lbF9.Left = total_w + b4 + b5 + b6 + b7 + b8

            .lbF4.Width = b4
            .lbF5.Width = b5
            .lbF6.Width = b6
            .lbF7.Width = b7
            .lbF8.Width = b8
            .lbF9.Width = b9

        End With
    End Sub

    ''' <summary>
    ''' Fills the unit labels and the extra-parameter header from the current process Kproc(fs), so
    ''' it must run again whenever fs or that process's settings change.
    ''' </summary>
    Sub Refresh_Table_Header()
        'On Error Resume Next
        With K_MAIN
            ' A ConcType of 0 selects mass concentration, and any other value selects volume
            ' percent.
            If Kproc(fs).ConcType = 0 Then
                .lbF4.Text = "[g/m3] "
            Else
                .lbF4.Text = "[% V/V] "
            End If
            .lbF5.Text = "[bar] "
            .lbF6.Text = "[bar/s] "
            .lbF7.Text = "[ms] "
            .lbF8.Text = ""
            ' An XParMax of 0 turns the extra parameter off, which blanks both the header and its
            ' unit; Add_test_row checks the same value to blank the cells.
            If Kproc(fs).XParMax = 0 Then
                .fgTable.Columns(cXPar).HeaderCell.Value = ""
                .lbF9.Text = ""
            Else
                .fgTable.Columns(cXPar).HeaderCell.Value = Kproc(fs).XParName.Trim & "  "
                .lbF9.Text = "[" & Kproc(fs).XParUnit.Trim & "] "
            End If
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the table from scratch with one row per valid test of the current process fs, in
    ''' test-number order 1 to TestCnt, and keeps the scroll position the user had.
    ''' </summary>
    Sub Refresh_Table()
        'On Error Resume Next
        Dim tt As Integer
        Dim first As Integer

        With K_MAIN.fgTable
            ' Saved first because Add_test_row scrolls to each row it adds, which would leave the
            ' view at the bottom.
            first = .FirstDisplayedScrollingRowIndex
            .SuspendLayout()
            .Rows.Clear()
            For tt = 1 To Kglobal.TestCnt
                If Ktests(tt).Proc_No = fs And Ktests(tt).valid Then Add_test_row(tt)
            Next
            ' Clamps to the new last row when fewer rows remain, for example 15 becomes 9 for 10
            ' rows; an empty table gives -1, and the assignment is then skipped.
            If first >= .Rows.Count Then first = .Rows.Count - 1
            If first >= 0 Then .FirstDisplayedScrollingRowIndex = first
            .ResumeLayout()
        End With

    End Sub

    ''' <summary>
    ''' Appends one row for test tno and silently ignores numbers outside 1 to 100. Computed columns
    ''' are always read-only, while cCheck, cSerie, cConc and cComnt are editable only for users
    ''' with access level 3 while Kglobal is not locked.
    ''' </summary>
    Sub Add_test_row(ByVal tno As Integer)
        If tno < 1 Then Exit Sub
        If tno > 100 Then Exit Sub
        'On Error Resume Next
        Dim i, maxL, ts As Integer
        Dim s As String
        With K_MAIN.fgTable
            .Rows.Add(1)
            i = .Rows.Count - 1
            .Rows(i).Height = layer_height
            .Rows(i).Cells(cCurve).Style = Style_Dgray
            .Rows(i).Cells(cTestn).Style = Style_Dgray_right
            .Rows(i).Cells(cPm).Style = Style_Dgray_right
            .Rows(i).Cells(cdPdt).Style = Style_Dgray_right
            .Rows(i).Cells(cTv).Style = Style_Dgray_right
            .Rows(i).Cells(cIE).Style = Style_gray_right
            .Rows(i).Cells(cXPar).Style = Style_gray_right

            .Rows(i).Cells(cCurve).ReadOnly = True
            .Rows(i).Cells(cTestn).ReadOnly = True
            .Rows(i).Cells(cPm).ReadOnly = True
            .Rows(i).Cells(cdPdt).ReadOnly = True
            .Rows(i).Cells(cTv).ReadOnly = True
            .Rows(i).Cells(cIE).ReadOnly = True
            .Rows(i).Cells(cXPar).ReadOnly = True

            If AccessRight(myUser.power, 3) And Not Kglobal.locked Then
                .Rows(i).Cells(cConc).Style = Style_white_right
                .Rows(i).Cells(cCheck).Style = Style_white
                .Rows(i).Cells(cSerie).Style = Style_white
                .Rows(i).Cells(cComnt).Style = Style_white_left
                .Rows(i).Cells(cConc).ReadOnly = False
                .Rows(i).Cells(cCheck).ReadOnly = False
                .Rows(i).Cells(cSerie).ReadOnly = False
                .Rows(i).Cells(cComnt).ReadOnly = False

            Else
                .Rows(i).Cells(cConc).Style = Style_gray_right
                .Rows(i).Cells(cCheck).Style = Style_gray
                .Rows(i).Cells(cSerie).Style = Style_gray
                .Rows(i).Cells(cComnt).Style = Style_gray_left
                .Rows(i).Cells(cConc).ReadOnly = True
                .Rows(i).Cells(cCheck).ReadOnly = True
                .Rows(i).Cells(cSerie).ReadOnly = True
                .Rows(i).Cells(cComnt).ReadOnly = True
            End If

            ' ti is the currently selected test; Refresh_Curve_Selection later restyles this cell
            ' without rebuilding the row.
            If tno = ti Then
                .Rows(i).Cells(cCurve).Style = Style_curve_selected
            Else
                .Rows(i).Cells(cCurve).Style = Style_curve_unselected
            End If
            If Ktests(tno).with_curve Then
                .Rows(i).Cells(cCurve).Value = ChrW(&H25BA)
            Else
                .Rows(i).Cells(cCurve).Value = ""
            End If

            ' The test number is written with trailing spaces as padding against the right-aligned
            ' edge; Refresh_Curve_Selection parses it back with CInt.
            .Rows(i).Cells(cCheck).Value = Ktests(tno).Calculation
            .Rows(i).Cells(cTestn).Value = CStr(tno) & "  "
            .Rows(i).Cells(cSerie).Value = CStr(Ktests(tno).SerieNo)
            .Rows(i).Cells(cConc).Value = CStr(Ktests(tno).Conc) & "  "
            ' Values from 0.01 up to but not including 1 get two decimals so they do not collapse:
            ' 0.45 shows "0.45", while 12.34 shows "12.3" and 0.005 shows "0.0".
            If Ktests(tno).Pm < 1 And Ktests(tno).Pm >= 0.01 Then
                .Rows(i).Cells(cPm).Value = Format(Ktests(tno).Pm, "##0.00") & "  "
            Else
                .Rows(i).Cells(cPm).Value = Format(Ktests(tno).Pm, "##0.0") & "  "
            End If
            ' Bit value 1 wins over bit value 4, so a flag of 5 shows orange; with neither bit
            ' set, the dark gray style from above stays.
            If (Ktests(tno).PmFlag And 1) > 0 Then
                .Rows(i).Cells(cPm).Style = Style_orange_right
            ElseIf (Ktests(tno).PmFlag And 4) > 0 Then
                .Rows(i).Cells(cPm).Style = Style_green_right
            End If
            .Rows(i).Cells(cdPdt).Value = Format(Ktests(tno).dPdt, "###0") & "  "
            If (Ktests(tno).dPdtFlag And 1) > 0 Then
                .Rows(i).Cells(cdPdt).Style = Style_orange_right
            ElseIf (Ktests(tno).dPdtFlag And 4) > 0 Then
                .Rows(i).Cells(cdPdt).Style = Style_green_right
            End If
            .Rows(i).Cells(cTv).Value = Format(Ktests(tno).tvEff, "###0") & "  "
            ' tvEff has only the orange marking; bit value 4 is not checked here.
            If (Ktests(tno).tvEffFlag And 1) > 0 Then
                .Rows(i).Cells(cTv).Style = Style_orange_right
            End If
            ' A zero or negative IE is shown as a dash instead of a value.
            If Ktests(tno).IE > 0 Then
                .Rows(i).Cells(cIE).Value = Get_IE_string(Ktests(tno).IE) & "J "
            Else
                .Rows(i).Cells(cIE).Value = "-  "
            End If
            If Kproc(fs).XParMax > 0 Then
                .Rows(i).Cells(cXPar).Value = CStr(Ktests(tno).XPar)
            Else
                .Rows(i).Cells(cXPar).Value = ""
            End If

            ' Control characters such as CR and LF become spaces so a multi-line comment stays on
            ' one row; "a" CR LF "b" shows as "a  b". An empty comment leaves the cell blank.
            s = Ktests(tno).comment
            maxL = Len(s)
            If maxL > 0 Then
                For ts = 1 To maxL
                    If Asc(Mid(s, ts, 1)) < 32 Then Mid(s, ts, 1) = " "
                Next ts
                .Rows(i).Cells(cComnt).Value = s
            End If
            ' Scrolls to every new row, so the last added row is in view; Refresh_Table restores
            ' its own saved position afterwards.
            .FirstDisplayedScrollingRowIndex = i
        End With
    End Sub

    ''' <summary>
    ''' Marks the curve cell of the row whose test number equals ix and unmarks all others. Rows
    ''' with no test number are always unmarked, and an ix that matches no row unmarks everything.
    ''' </summary>
    Sub Refresh_Curve_Selection(ByVal ix As Integer)
        'On Error Resume Next
        Dim i As Integer
        With K_MAIN.fgTable
            If .Rows.Count > 0 Then
                For i = 0 To .Rows.Count - 1
                    If Not .Rows(i).Cells(cTestn).Value Is Nothing Then
                        If ix = CInt(.Rows(i).Cells(cTestn).Value) Then
                            .Rows(i).Cells(cCurve).Style = Style_curve_selected
                        Else
                            .Rows(i).Cells(cCurve).Style = Style_curve_unselected
                        End If
                    Else
                        .Rows(i).Cells(cCurve).Style = Style_curve_unselected
                    End If
                Next i
            End If
        End With
    End Sub

    ''' <summary>
    ''' Chooses the test whose curve is shown, and sets next_curve and prev_curve to the nearest
    ''' tests with curves above and below it in the current process, where 0 means none. For tests
    ''' with curves 2, 5 and 9 and ti = 5, prev_curve is 2 and next_curve is 9.
    ''' </summary>
    Sub Search_Test_with_Curve()
        Dim ts As Short
        Dim found As Boolean

        found = False
        'On Error Resume Next
        next_curve = 0
        prev_curve = 0
        If Kglobal.TestCnt > 0 Then
            If ti > 0 Then
                ' The current selection is kept as long as it still belongs to process fs and has
                ' a curve.
                If Ktests(ti).Proc_No = fs And Ktests(ti).with_curve Then found = True
            End If
            If Not found Then
                ' Otherwise the highest-numbered test with a curve is chosen and also stored as
                ' the process's active test.
                For ts = Kglobal.TestCnt To 1 Step -1
                    If Ktests(ts).Proc_No = fs And Ktests(ts).with_curve Then
                        Kproc(fs).TestAct = ts
                        ti = ts
                        found = True
                        Exit For
                    End If
                Next ts
            End If
            If found Then
                ' The guard skips the forward search when ti is already the last test.
                If Kglobal.TestCnt > ti Then
                    For ts = ti + 1 To Kglobal.TestCnt
                        If Ktests(ts).Proc_No = fs And Ktests(ts).with_curve Then
                            next_curve = ts
                            Exit For
                        End If
                    Next ts
                End If
                If ti > 1 Then
                    For ts = ti - 1 To 1 Step -1
                        If Ktests(ts).Proc_No = fs And Ktests(ts).with_curve Then
                            prev_curve = ts
                            Exit For
                        End If
                    Next ts
                End If
            End If
        End If
        ' With no test having a curve, ti is reset to 0 while next_curve and prev_curve stay 0.
        If Not found Then ti = 0

    End Sub

End Module
