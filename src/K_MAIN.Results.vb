' ********************************************************************************************************
' *** Displays results of all tests after evaluation                                                   ***
' ********************************************************************************************************
Partial Friend Class K_MAIN
    Inherits System.Windows.Forms.Form

#Region "   Results block"

    ' --------------------------------------------------------------------------------------------------------
    ' --- Initialize Panels                                                                                ---
    ' --------------------------------------------------------------------------------------------------------
    Public Sub Init_Results()

        ' Lays out and fills five one-row result grids (Pmax, (dP/dt)max, Kmax with t1min, LEL and
        ' LOC), each inside its own panel, and handles selection changes in fgProc and the first
        ' mouse press on CuField. Init_Results must run before Refresh_Results: it adds the single
        ' row, sizes the columns in proportion to each grid's width, and stacks the panels.
        ' Refresh_Results then rewrites only that row's values and styles for the Kproc entry at
        ' index fs, and shows or hides each panel. Selecting another fgProc row changes fs and
        ' Kglobal.Proc_act, runs KeyFile_Update when Check_Info allows it, and calls Show_KeyFile.
        ' CuField_MouseDown clamps the press to the frame bounds and, in the drawable views,
        ' prepares a fresh bitmap in Curve_Grf(0)/Curve_Bmp(0), guarded by FirstPoint and
        ' Cu_refresh.
        K_GBL.layer_height = lbDate.Height

        ' ---  Pmax  ---
        With fgPmax
            ' The column weights below sum to 150 (20+15+13+17+23+16+7+16+7+16), so dividing the
            ' width by 150 makes the columns fill the grid. For example, a 600-pixel grid gives
            ' font_scale 4 and widths 80, 60, 52, 68, 92, 64, 28, 64, 28 and 64. CInt rounding can
            ' shift the total by a pixel or so when the width is not a multiple of 150.
            Dim font_scale As Double = CDbl(.Width) / 150.0

            ' Rows are cleared before the single row is added, so calling Init_Results again still
            ' leaves exactly one row instead of appending another.
            .Rows.Clear()
            .Columns.Item(0).Width = CInt(20.0 * font_scale)  'Label(parameter)
            .Columns.Item(1).Width = CInt(15.0 * font_scale)  'Measured value
            .Columns.Item(2).Width = CInt(13.0 * font_scale)   'Unit
            .Columns.Item(3).Width = CInt(17.0 * font_scale)   'Tolerance
            .Columns.Item(4).Width = CInt(23.0 * font_scale)  'Label(series)
            .Columns.Item(5).Width = CInt(16.0 * font_scale)   'Deviation value

            ' Columns 6 to 9 hold the label and deviation pairs for series 2 and 3, which
            ' Refresh_Results fills. Only series 1 gets the wide label column 4.
            .Columns.Item(6).Width = CInt(7.0 * font_scale)      'Label(series)
            .Columns.Item(7).Width = CInt(16.0 * font_scale)   'Deviation value
            .Columns.Item(8).Width = CInt(7.0 * font_scale)      'Label(series)
            .Columns.Item(9).Width = CInt(16.0 * font_scale)   'Deviation value
            ' Refresh_Results writes only to Rows(0), so this one row is the whole content of the
            ' grid.
            .Rows.Add(1)
            ' The row height and the grid height are both layer_height, copied from lbDate's
            ' height at the start of this method. Each grid therefore shows exactly one row, as
            ' tall as that label.
            .Rows(0).Height = K_GBL.layer_height
            ' The cells start with gray styles. Refresh_Results swaps them for empty styles before
            ' filling whenever the panel is shown.
            .Rows(0).Cells(0).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(1).Style = K_GBL.Style_gray
            .Rows(0).Cells(2).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(3).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(4).Style = K_GBL.Style_gray_right
            .Rows(0).Cells(5).Style = K_GBL.Style_gray
            .Rows(0).Cells(6).Style = K_GBL.Style_gray_right
            .Rows(0).Cells(7).Style = K_GBL.Style_gray
            .Rows(0).Cells(8).Style = K_GBL.Style_gray_right
            .Rows(0).Cells(9).Style = K_GBL.Style_gray
            ' Grid lines are drawn in K_GBL.BackCol.
            .GridColor = K_GBL.BackCol
            .Height = K_GBL.layer_height
            ' The panel is kept 4 pixels wider and taller than its grid.
            pnlPmax.Height = .Height + 4
            pnlPmax.Width = .Width + 4
        End With

        ' ---  dPdt  ---
        With fgdPdt
            ' The layout is the same as Pmax because Refresh_Results writes the same cells (label,
            ' value, unit, tolerance, three series) for dP/dt.
            Dim font_scale As Double = CDbl(.Width) / 150.0

            .Rows.Clear()
            .Columns.Item(0).Width = CInt(20.0 * font_scale)  'Label(parameter)
            .Columns.Item(1).Width = CInt(15.0 * font_scale)  'Measured value
            .Columns.Item(2).Width = CInt(13.0 * font_scale)   'Unit
            .Columns.Item(3).Width = CInt(17.0 * font_scale)   'Tolerance
            .Columns.Item(4).Width = CInt(23.0 * font_scale)  'Label(series)
            .Columns.Item(5).Width = CInt(16.0 * font_scale)   'Deviation value
            .Columns.Item(6).Width = CInt(7.0 * font_scale)      'Label(series)
            .Columns.Item(7).Width = CInt(16.0 * font_scale)   'Deviation value
            .Columns.Item(8).Width = CInt(7.0 * font_scale)      'Label(series)
            .Columns.Item(9).Width = CInt(16.0 * font_scale)   'Deviation value
            .Rows.Add(1)
            .Rows(0).Height = K_GBL.layer_height
            .Rows(0).Cells(0).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(1).Style = K_GBL.Style_gray
            .Rows(0).Cells(2).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(3).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(4).Style = K_GBL.Style_gray_right
            .Rows(0).Cells(5).Style = K_GBL.Style_gray
            .Rows(0).Cells(6).Style = K_GBL.Style_gray_right
            .Rows(0).Cells(7).Style = K_GBL.Style_gray
            .Rows(0).Cells(8).Style = K_GBL.Style_gray_right
            .Rows(0).Cells(9).Style = K_GBL.Style_gray
            .GridColor = K_GBL.BackCol
            .Height = K_GBL.layer_height
            pnldPdt.Height = .Height + 4
            pnldPdt.Width = .Width + 4
        End With
        ' ---  Kmax  ---
        With fgKmax
            ' Kmax keeps ten columns. When show_t1min is set, Refresh_Results reuses cells 4 to 6
            ' for the t1min label, value and unit instead of series deviations.
            Dim font_scale As Double = CDbl(.Width) / 150.0

            .Rows.Clear()
            .Columns.Item(0).Width = CInt(20.0 * font_scale)  'Label(parameter)
            .Columns.Item(1).Width = CInt(15.0 * font_scale)  'Measured value
            .Columns.Item(2).Width = CInt(13.0 * font_scale)   'Unit
            .Columns.Item(3).Width = CInt(17.0 * font_scale)   'Tolerance
            .Columns.Item(4).Width = CInt(23.0 * font_scale)  'Label(series)
            .Columns.Item(5).Width = CInt(16.0 * font_scale)   'Deviation value
            .Columns.Item(6).Width = CInt(7.0 * font_scale)      'Label(series)
            .Columns.Item(7).Width = CInt(16.0 * font_scale)   'Deviation value
            .Columns.Item(8).Width = CInt(7.0 * font_scale)      'Label(series)
            .Columns.Item(9).Width = CInt(16.0 * font_scale)   'Deviation value
            .Rows.Add(1)
            .Rows(0).Height = K_GBL.layer_height
            .Rows(0).Cells(0).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(1).Style = K_GBL.Style_gray
            .Rows(0).Cells(2).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(3).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(4).Style = K_GBL.Style_gray_right
            .Rows(0).Cells(5).Style = K_GBL.Style_gray
            .Rows(0).Cells(6).Style = K_GBL.Style_gray_right
            .Rows(0).Cells(7).Style = K_GBL.Style_gray
            .Rows(0).Cells(8).Style = K_GBL.Style_gray_right
            .Rows(0).Cells(9).Style = K_GBL.Style_gray
            .GridColor = K_GBL.BackCol
            .Height = K_GBL.layer_height
            pnlKmax.Height = .Height + 4
            pnlKmax.Width = .Width + 4
        End With
        ' ---  LEL  ---
        With fgLEL
            ' LEL has seven columns whose weights also sum to 150 (20+15+13+17+23+24+38). A
            ' 600-pixel grid gives the last two columns 96 and 152 pixels.
            Dim font_scale As Double = CDbl(.Width) / 150.0

            .Rows.Clear()
            .Columns.Item(0).Width = CInt(20.0 * font_scale)  'Label(parameter)
            .Columns.Item(1).Width = CInt(15.0 * font_scale)  'Measured value
            .Columns.Item(2).Width = CInt(13.0 * font_scale)   'Unit
            .Columns.Item(3).Width = CInt(17.0 * font_scale)   'Tolerance
            .Columns.Item(4).Width = CInt(23.0 * font_scale)  'Label(series)
            .Columns.Item(5).Width = CInt(24.0 * font_scale)   'Deviation value
            .Columns.Item(6).Width = CInt(38.0 * font_scale)   'Deviation value
            .Rows.Add(1)
            .Rows(0).Height = K_GBL.layer_height
            .Rows(0).Cells(0).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(1).Style = K_GBL.Style_gray
            .Rows(0).Cells(2).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(3).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(4).Style = K_GBL.Style_gray_right
            .Rows(0).Cells(5).Style = K_GBL.Style_gray
            .Rows(0).Cells(6).Style = K_GBL.Style_gray
            .GridColor = K_GBL.BackCol
            .Height = K_GBL.layer_height
            pnlLEL.Height = .Height + 4
            pnlLEL.Width = .Width + 4
        End With
        ' ---  LOC  ---
        With fgLOC
            ' LOC uses the same seven weights as LEL. Cell 5 holds the inert gas name, so it gets
            ' a left-aligned style.
            Dim font_scale As Double = CDbl(.Width) / 150.0

            .Rows.Clear()
            .Columns.Item(0).Width = CInt(20.0 * font_scale)  'Label(parameter)
            .Columns.Item(1).Width = CInt(15.0 * font_scale)  'Measured value
            .Columns.Item(2).Width = CInt(13.0 * font_scale)   'Unit
            .Columns.Item(3).Width = CInt(17.0 * font_scale)   'Tolerance
            .Columns.Item(4).Width = CInt(23.0 * font_scale)  'Label(series)
            .Columns.Item(5).Width = CInt(24.0 * font_scale)   'Label(series)
            .Columns.Item(6).Width = CInt(38.0 * font_scale)   'Deviation value
            .Rows.Add(1)
            .Rows(0).Height = K_GBL.layer_height
            .Rows(0).Cells(0).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(1).Style = K_GBL.Style_gray
            .Rows(0).Cells(2).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(3).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(4).Style = K_GBL.Style_gray_right
            .Rows(0).Cells(5).Style = K_GBL.Style_gray_left
            .Rows(0).Cells(6).Style = K_GBL.Style_gray
            .GridColor = K_GBL.BackCol
            .Height = K_GBL.layer_height
            pnlLOC.Height = .Height + 4
            pnlLOC.Width = .Width + 4
        End With
        ' Each panel is placed 2 pixels below the one above it. For example, pnlPmax at Top 10
        ' with Height 24 puts pnldPdt at Top 36. These positions are set only here;
        ' Refresh_Results toggles Visible without moving anything.
        pnldPdt.Top = pnlPmax.Top + pnlPmax.Height + 2
        pnlKmax.Top = pnldPdt.Top + pnldPdt.Height + 2
        pnlLEL.Top = pnlKmax.Top + pnlKmax.Height + 2
        pnlLOC.Top = pnlLEL.Top + pnlLEL.Height + 2
    End Sub
    ' --------------------------------------------------------------------------------------------------------
    ' --- Display Results                                                                                  ---
    ' --------------------------------------------------------------------------------------------------------
    Public Sub Refresh_Results()
        ' Holds the style chosen for each series' deviation cell: orange when outside tolerance,
        ' gray otherwise.
        Dim color As DataGridViewCellStyle
        Dim deviation, tol As Single
        Dim i As Integer
        Dim deviation_ok As Boolean

        ' With Resume Next, any runtime error skips the failing statement and execution continues
        ' with the next one. An error such as indexing Rows(0) before Init_Results has created it
        ' leaves cells partly filled instead of raising.
        On Error Resume Next

        ' ===  Pmax  =================================================================================
        With fgPmax
            ' The panel is shown only when its flag is set and TestCnt is above zero; in every
            ' other case it is hidden in the Else branch.
            If Kproc(fs).show_Pmax And Kproc(fs).TestCnt > 0 Then
                ' SuspendLayout and ResumeLayout bracket the batch of cell updates so the grid
                ' lays itself out once afterwards.
                .SuspendLayout()
                ' Every cell is first reset to an empty style and an empty value. This keeps
                ' values from a previously shown Kproc entry from lingering, for example when
                ' series 3 is absent now.
                .Rows(0).Cells(0).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(1).Style = K_GBL.Style_empty
                .Rows(0).Cells(2).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(3).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(4).Style = K_GBL.Style_empty_right
                .Rows(0).Cells(5).Style = K_GBL.Style_empty
                .Rows(0).Cells(6).Style = K_GBL.Style_empty_right
                .Rows(0).Cells(7).Style = K_GBL.Style_empty
                .Rows(0).Cells(8).Style = K_GBL.Style_empty_right
                .Rows(0).Cells(9).Style = K_GBL.Style_empty
                .Rows(0).Cells(0).Value = ""
                .Rows(0).Cells(1).Value = ""
                .Rows(0).Cells(2).Value = ""
                .Rows(0).Cells(3).Value = ""
                .Rows(0).Cells(4).Value = ""
                .Rows(0).Cells(5).Value = ""
                .Rows(0).Cells(6).Value = ""
                .Rows(0).Cells(7).Value = ""
                .Rows(0).Cells(8).Value = ""
                .Rows(0).Cells(9).Value = ""

                If Kproc(fs).show_Pmax Then
                    ' deviation_ok stays True unless some series falls outside tolerance. If no
                    ' deviations are computed at all, the value is shown green.
                    deviation_ok = True
                    ' Deviations are computed only when both sn_P(1) and sn_P(2) are positive.
                    ' Series 3 is optional and is checked per index inside the loop.
                    If (sn_P(1) > 0 And sn_P(2) > 0) Then
                        Dim P As Single = Kproc(fs).Pmax
                        tol = Kproc(fs).tol_Pmax
                        For i = 1 To 3
                            If sn_P(i) > 0 Then
                                deviation = max_P(i) - P
                                ' This is the relative deviation of the series maximum from Pmax,
                                ' in percent. With P = 8.0 and max_P(i) = 9.0 it is 100*1.0/8.0 =
                                ' 12.5.
                                deviation = (100.0! * deviation) / P
                                ' The absolute value is compared with tol_Pmax, in percent. With
                                ' tol 10, 12.5 marks the series orange and clears deviation_ok,
                                ' while -5.0 stays gray.
                                If Math.Abs(deviation) > tol Then
                                    deviation_ok = False
                                    color = K_GBL.Style_orange
                                Else
                                    color = K_GBL.Style_gray
                                End If
                                ' Series 1 writes cells 4/5 with a "series" prefix; series 2 and 3
                                ' write only their number into cells 6/7 and 8/9.
                                Select Case i
                                    Case 1
                                        ' CInt rounds the stored series number, so sn_P(1) = 4
                                        ' gives "series  4:".
                                        .Rows(0).Cells(4).Value = "series  " & CInt(sn_P(i)) & ":"
                                        .Rows(0).Cells(5).Value = Format_deviation(deviation)
                                        .Rows(0).Cells(5).Style = color
                                    Case 2
                                        .Rows(0).Cells(6).Value = CInt(sn_P(i)) & ":"
                                        .Rows(0).Cells(7).Value = Format_deviation(deviation)
                                        .Rows(0).Cells(7).Style = color
                                    Case 3
                                        .Rows(0).Cells(8).Value = CInt(sn_P(i)) & ":"
                                        .Rows(0).Cells(9).Value = Format_deviation(deviation)
                                        .Rows(0).Cells(9).Style = color
                                End Select
                            End If
                        Next
                    End If
                    .Rows(0).Cells(0).Value = "Pmax"
                    ' One decimal place is shown, e.g. 12 becomes "12.0".
                    .Rows(0).Cells(1).Value = Format(Kproc(fs).Pmax, "###0.0")
                    ' The measured value is green bold when every present series is within
                    ' tolerance, and orange bold if any series exceeds it.
                    If deviation_ok Then
                        .Rows(0).Cells(1).Style = K_GBL.Style_green_bold
                    Else
                        .Rows(0).Cells(1).Style = K_GBL.Style_orange_bold
                    End If
                    .Rows(0).Cells(2).Value = "bar"
                    ' The tolerance is shown as a whole percent, e.g. "± 10%".
                    .Rows(0).Cells(3).Value = "± " & Format(Kproc(fs).tol_Pmax, "###0") & "%"
                End If
                .ResumeLayout()
                pnlPmax.Visible = True
            Else
                pnlPmax.Visible = False
            End If
        End With

        ' ===  dPdt  =================================================================================
        With fgdPdt
            ' This block mirrors Pmax, but uses sn_dP, max_dP, dPdt and tol_dPdt, and shows the
            ' value as an integer in bar/s.
            If Kproc(fs).show_dPdt And Kproc(fs).TestCnt > 0 Then
                .SuspendLayout()
                .Rows(0).Cells(0).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(1).Style = K_GBL.Style_empty
                .Rows(0).Cells(2).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(3).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(4).Style = K_GBL.Style_empty_right
                .Rows(0).Cells(5).Style = K_GBL.Style_empty
                .Rows(0).Cells(6).Style = K_GBL.Style_empty_right
                .Rows(0).Cells(7).Style = K_GBL.Style_empty
                .Rows(0).Cells(8).Style = K_GBL.Style_empty_right
                .Rows(0).Cells(9).Style = K_GBL.Style_empty
                .Rows(0).Cells(0).Value = ""
                .Rows(0).Cells(1).Value = ""
                .Rows(0).Cells(2).Value = ""
                .Rows(0).Cells(3).Value = ""
                .Rows(0).Cells(4).Value = ""
                .Rows(0).Cells(5).Value = ""
                .Rows(0).Cells(6).Value = ""
                .Rows(0).Cells(7).Value = ""
                .Rows(0).Cells(8).Value = ""
                .Rows(0).Cells(9).Value = ""
                If Kproc(fs).show_dPdt Then
                    deviation_ok = True
                    If (sn_dP(1) > 0 And sn_dP(2) > 0) Then
                        Dim P As Single = Kproc(fs).dPdt
                        tol = Kproc(fs).tol_dPdt
                        For i = 1 To 3
                            If sn_dP(i) > 0 Then
                                deviation = max_dP(i) - P
                                ' Example: dPdt = 400 and max_dP(i) = 380 give -20, then
                                ' 100*(-20)/400 = -5.0 percent.
                                deviation = (100.0! * deviation) / P
                                If Math.Abs(deviation) > tol Then
                                    deviation_ok = False
                                    color = K_GBL.Style_orange
                                Else
                                    color = K_GBL.Style_gray
                                End If
                                Select Case i
                                    Case 1
                                        .Rows(0).Cells(4).Value = "series  " & CInt(sn_dP(i)) & ":"
                                        .Rows(0).Cells(5).Value = Format_deviation(deviation)
                                        .Rows(0).Cells(5).Style = color
                                    Case 2
                                        .Rows(0).Cells(6).Value = CInt(sn_dP(i)) & ":"
                                        .Rows(0).Cells(7).Value = Format_deviation(deviation)
                                        .Rows(0).Cells(7).Style = color
                                    Case 3
                                        .Rows(0).Cells(8).Value = CInt(sn_dP(i)) & ":"
                                        .Rows(0).Cells(9).Value = Format_deviation(deviation)
                                        .Rows(0).Cells(9).Style = color
                                End Select
                            End If
                        Next
                    End If
                    .Rows(0).Cells(0).Value = "(dP/dt)max"
                    ' "####0" shows no decimals, e.g. 400 stays "400".
                    .Rows(0).Cells(1).Value = Format(Kproc(fs).dPdt, "####0")
                    If deviation_ok Then
                        .Rows(0).Cells(1).Style = K_GBL.Style_green_bold
                    Else
                        .Rows(0).Cells(1).Style = K_GBL.Style_orange_bold
                    End If
                    .Rows(0).Cells(2).Value = "bar/s"
                    .Rows(0).Cells(3).Value = "± " & Format(Kproc(fs).tol_dPdt, "###0") & "%"
                End If
                .ResumeLayout()
                pnldPdt.Visible = True
            Else
                pnldPdt.Visible = False
            End If
        End With

        ' ===  Kmax + t1min  =========================================================================
        With fgKmax
            ' The panel is shown when either Kmax or t1min is requested. Whichever part is not
            ' requested keeps the empty cells from the reset below.
            If (Kproc(fs).show_Kmax Or Kproc(fs).show_t1min) And Kproc(fs).TestCnt > 0 Then
                .SuspendLayout()
                .Rows(0).Cells(0).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(1).Style = K_GBL.Style_empty
                .Rows(0).Cells(2).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(3).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(4).Style = K_GBL.Style_empty_right
                .Rows(0).Cells(5).Style = K_GBL.Style_empty
                .Rows(0).Cells(6).Style = K_GBL.Style_empty_right
                .Rows(0).Cells(7).Style = K_GBL.Style_empty
                .Rows(0).Cells(8).Style = K_GBL.Style_empty_right
                .Rows(0).Cells(9).Style = K_GBL.Style_empty
                .Rows(0).Cells(0).Value = ""
                .Rows(0).Cells(1).Value = ""
                .Rows(0).Cells(2).Value = ""
                .Rows(0).Cells(3).Value = ""
                .Rows(0).Cells(4).Value = ""
                .Rows(0).Cells(5).Value = ""
                .Rows(0).Cells(6).Value = ""
                .Rows(0).Cells(7).Value = ""
                .Rows(0).Cells(8).Value = ""
                .Rows(0).Cells(9).Value = ""

                If Kproc(fs).show_Kmax Then
                    deviation_ok = True
                    ' The Kmax value's color comes from the dP/dt series deviations checked
                    ' against tol_dPdt; no per-series deviation cells are written in this grid.
                    If (sn_dP(1) > 0 And sn_dP(2) > 0) Then
                        Dim P As Single = Kproc(fs).dPdt
                        tol = Kproc(fs).tol_dPdt
                        For i = 1 To 3
                            If sn_dP(i) > 0 Then
                                deviation = max_dP(i) - P
                                deviation = (100.0! * deviation) / P
                                If Math.Abs(deviation) > tol Then
                                    deviation_ok = False
                                End If
                            End If
                        Next
                    End If
                    .Rows(0).Cells(0).Value = "Kmax"
                    .Rows(0).Cells(1).Value = Format(Kproc(fs).Kmax, "###0")
                    If deviation_ok Then
                        .Rows(0).Cells(1).Style = K_GBL.Style_green_bold
                    Else
                        .Rows(0).Cells(1).Style = K_GBL.Style_orange_bold
                    End If
                    .Rows(0).Cells(2).Value = "m·bar/s"
                    ' The tolerance text comes from tol_Kmax.
                    .Rows(0).Cells(3).Value = "± " & Format(Kproc(fs).tol_Kmax, "###0") & "%"
                End If

                ' t1min takes cells 4 to 6: label, value as an integer, and unit.
                If Kproc(fs).show_t1min Then
                    .Rows(0).Cells(4).Value = "t1 min "
                    .Rows(0).Cells(5).Value = Format(Kproc(fs).t1min, "####0")
                    .Rows(0).Cells(5).Style = K_GBL.Style_gray
                    ' Cell 6 is switched from right-aligned to left-aligned so "ms" sits directly
                    ' after the value in cell 5.
                    .Rows(0).Cells(6).Style = K_GBL.Style_empty_left
                    .Rows(0).Cells(6).Value = "ms"
                End If
                .ResumeLayout()
                pnlKmax.Visible = True
            Else
                pnlKmax.Visible = False
            End If
        End With

        ' ===  LEL  ==================================================================================
        With fgLEL
            ' LEL has no series deviation check, so its value is always styled green bold.
            If Kproc(fs).show_LEL And Kproc(fs).TestCnt > 0 Then
                .SuspendLayout()
                .Rows(0).Cells(0).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(1).Style = K_GBL.Style_empty
                .Rows(0).Cells(2).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(3).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(4).Style = K_GBL.Style_empty_right
                .Rows(0).Cells(5).Style = K_GBL.Style_empty
                .Rows(0).Cells(6).Style = K_GBL.Style_empty_right
                .Rows(0).Cells(0).Value = ""
                .Rows(0).Cells(1).Value = ""
                .Rows(0).Cells(2).Value = ""
                .Rows(0).Cells(3).Value = ""
                .Rows(0).Cells(4).Value = ""
                .Rows(0).Cells(5).Value = ""
                .Rows(0).Cells(6).Value = ""
                .Rows(0).Cells(0).Value = "LEL"
                .Rows(0).Cells(1).Style = K_GBL.Style_green_bold
                ' ConcType 0 shows an integer in g/m3; any other ConcType shows one decimal in %
                ' V/V. An LEL of 30.4 would read "30" in the first case and "30.4" in the second.
                If Kproc(fs).ConcType = 0 Then
                    .Rows(0).Cells(1).Value = Format(Kproc(fs).LEL, "####0")
                    .Rows(0).Cells(2).Value = "g/m3"
                Else
                    .Rows(0).Cells(1).Value = Format(Kproc(fs).LEL, "##0.0")
                    .Rows(0).Cells(2).Value = "% V/V"
                End If
                .Rows(0).Cells(3).Value = "± " & Format(Kproc(fs).tol_LEL, "###0") & "%"
                .ResumeLayout()
                pnlLEL.Visible = True
            Else
                pnlLEL.Visible = False
            End If
        End With

        ' ===  LOC  ==================================================================================
        With fgLOC
            ' LOC follows the same pattern as LEL, without a deviation check, and adds the inert
            ' gas in cells 4 and 5.
            If Kproc(fs).show_LOC And Kproc(fs).TestCnt > 0 Then
                .SuspendLayout()
                .Rows(0).Cells(0).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(1).Style = K_GBL.Style_empty
                .Rows(0).Cells(2).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(3).Style = K_GBL.Style_empty_left
                .Rows(0).Cells(4).Style = K_GBL.Style_empty_right
                .Rows(0).Cells(5).Style = K_GBL.Style_empty
                .Rows(0).Cells(6).Style = K_GBL.Style_empty_right
                .Rows(0).Cells(0).Value = ""
                .Rows(0).Cells(1).Value = ""
                .Rows(0).Cells(2).Value = ""
                .Rows(0).Cells(3).Value = ""
                .Rows(0).Cells(4).Value = ""
                .Rows(0).Cells(5).Value = ""
                .Rows(0).Cells(6).Value = ""

                .Rows(0).Cells(0).Value = "LOC"
                .Rows(0).Cells(1).Style = K_GBL.Style_green_bold
                .Rows(0).Cells(1).Value = Format(Kproc(fs).LOC, "##0.0")
                .Rows(0).Cells(2).Value = "% V/V"
                .Rows(0).Cells(3).Value = "± " & Format(Kproc(fs).tol_LOC, "###0") & "%"
                .Rows(0).Cells(4).Value = "Inertgas:"
                ' Inertgas is shown as stored in Kproc, in a gray cell that is marked read-only so
                ' it cannot be edited in the grid.
                .Rows(0).Cells(5).Value = Kproc(fs).Inertgas
                .Rows(0).Cells(5).Style = K_GBL.Style_gray
                .Rows(0).Cells(5).ReadOnly = True

                .ResumeLayout()
                pnlLOC.Visible = True
            Else
                pnlLOC.Visible = False
            End If
        End With
    End Sub
    ''' <summary>
    ''' Formats a percentage deviation with one decimal. Non-negative values get a leading space so
    ''' they line up with negative values that carry a minus sign: -2.5 gives "-2.5%" and 3.0 gives
    ''' " 3.0%".
    ''' </summary>
    Private Function Format_deviation(ByVal dev As Single) As String
        Dim result As String

        If dev < 0.0 Then
            result = Format(dev, "##0.0") & "%"
        Else
            result = " " & Format(dev, "##0.0") & "%"
        End If
        Return result
    End Function

    ''' <summary>
    ''' Switches the displayed process when a different fgProc row is selected, reloading the key
    ''' file view for the new selection.
    ''' </summary>
    Private Sub fgProc_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgProc.SelectionChanged
        ' Selection changes raised before FormLoaded is set are ignored.
        If Not FormLoaded Then Exit Sub

        Dim fs_local As Short

        ' Nothing happens unless ProcValid is True.
        If ProcValid Then
            ' The selected row's index becomes the new fs value, converted to Short.
            fs_local = CShort(fgProc.CurrentRow.Index)
            ' The update runs only when the row actually changed, so reselecting the current row
            ' does not reload anything.
            If fs <> fs_local Then
                fs = CShort(fs_local)
                ' Kglobal.Proc_act is kept equal to fs.
                Kglobal.Proc_act = fs
                ' KeyFile_Update runs only when Check_Info returns True. Show_KeyFile runs after
                ' every change of row either way.
                If Check_Info() Then
                    KeyFile_Update(True, False, True, False, False, _
                                   False, 0, 0, True)
                End If
                Show_KeyFile()
            End If
        End If
    End Sub

#End Region

#Region "   Cu-field block"

    ' --- Mouse down => Only set one data point at a time  ---
    Private Sub CuField_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CuField.MouseDown
        ' Presses before the form has loaded are ignored.
        If Not FormLoaded Then Exit Sub

        ' While Cu_refresh is set, presses are ignored.
        If Cu_refresh Then Exit Sub

        ' -- check for valid mouse position --
        Try
            Dim xm, ym As Single
            ' Only the first press is acted on: FirstPoint is set to True here, and further
            ' presses do nothing while it stays True.
            If Not FirstPoint Then
                FirstPoint = True
                ' The press coordinates are clamped to the frame edges in gl, gr, gt and gb at
                ' index gd. A press left of gl(gd) is moved onto gl(gd), and likewise for the
                ' other three edges.
                xm = e.X
                ym = e.Y
                ' -- check mouse position in frame --
                If xm < gl(gd) Then xm = gl(gd)
                If xm > gr(gd) Then xm = gr(gd)
                If ym < gt(gd) Then ym = gt(gd)
                If ym > gb(gd) Then ym = gb(gd)

                ' Drawing starts in view 0, or in view 1 when Ktests(ti).Evaluation is 3; any
                ' other case turns drawing off.
                If view = 0 Then
                    ' -- start CURVE area --
                    m_Drawing = True
                    ' A new bitmap the size of CuField becomes the drawing surface.
                    m_Bitmap = New Bitmap(CuField.Width, CuField.Height)
                    ' The previous Graphics object is disposed before Curve_Grf(0) is replaced by
                    ' one drawing on the new bitmap.
                    If Curve_Grf(0) IsNot Nothing Then Curve_Grf(0).Dispose()
                    Curve_Grf(0) = Graphics.FromImage(m_Bitmap)
                    Curve_Grf(0).Clear(Color.White)
                    ' The existing Curve_Bmp(0) is copied onto the white background so earlier
                    ' drawing is kept. The new bitmap then takes its place.
                    If Curve_Bmp(0) IsNot Nothing Then Curve_Grf(0).DrawImage(Curve_Bmp(0), 0, 0)
                    Curve_Bmp(0) = m_Bitmap
                    ' The start and end coordinates both begin at the clamped press point.
                    m_X1 = xm
                    m_X2 = xm
                    m_Y1 = ym
                    m_Y2 = ym
                    ' A cross cursor marks that a drawing operation has begun.
                    CuField.Cursor = Cursors.Cross
                ElseIf view = 1 And Ktests(ti).Evaluation = 3 Then
                    ' -- start CU-Field area --
                    m_Drawing = True
                    ' This prepares the same fresh bitmap and start point as the view 0 branch.
                    m_Bitmap = New Bitmap(CuField.Width, CuField.Height)
                    If Curve_Grf(0) IsNot Nothing Then Curve_Grf(0).Dispose()
                    Curve_Grf(0) = Graphics.FromImage(m_Bitmap)
                    Curve_Grf(0).Clear(Color.White)
                    If Curve_Bmp(0) IsNot Nothing Then Curve_Grf(0).DrawImage(Curve_Bmp(0), 0, 0)
                    Curve_Bmp(0) = m_Bitmap
                    m_X1 = xm
                    m_X2 = xm
                    m_Y1 = ym
                    m_Y2 = ym
                    CuField.Cursor = Cursors.Cross
                Else
                    ' In views where drawing is not allowed, m_Drawing is cleared and the cursor
                    ' stays the default arrow.
                    m_Drawing = False
                    CuField.Cursor = Cursors.Default
                End If
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    ' --- Mouse leaves CU-field => reset cursor and hide coordinates  ---
    Private Sub CuField_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CuField.MouseLeave
        ' Leaving the field before the form has loaded does nothing.
        If Not FormLoaded Then Exit Sub

        ' The cursor is reset and the lbXY_Cu label hidden once the mouse is outside CuField.
        CuField.Cursor = Cursors.Default
        lbXY_Cu.Visible = False
    End Sub

#End Region

End Class
