' Handles the mouse and buttons of the curve view. On mouse move, the pointer is clamped to the
' plot rectangle of gd. While m_Drawing is set it draws a rubber band over the restored bitmap
' Curve_Bmp(0): a rectangle in view 0 or a line in view 1. Otherwise, in view 1, it shows a bar/ms
' readout. On mouse up with FirstPoint set, the two corners are converted to real values, and the
' result either becomes the zoom range of test ti (view 0) or yields dPdt, wpx, wpy and t2 (view
' 1, Evaluation 3). The evaluation buttons set Ktests(ti).Evaluation and rerun the same evaluate,
' refresh and KeyFile_Update chain with FormLoaded cleared.
Option Strict Off
Option Explicit On
Partial Friend Class K_MAIN
    Inherits System.Windows.Forms.Form

#Region "VARIABLES"

#End Region

#Region "CuField_MouseMove "

    Private Sub CuField_MouseMove(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles CuField.MouseMove

        ' FormLoaded is also cleared while the evaluation chain runs, so moves that arrive during
        ' it are ignored.
        If FormLoaded = False Then Exit Sub

        If Cu_refresh = True Then Exit Sub

        Dim msg As String
        ' Records whether the pointer had to be clamped; clamped coordinates still drive the
        ' rubber band, but the readout is hidden.
        Dim In_Limits As Boolean
        In_Limits = True

        Try
            Dim tx, ty, xg, yg As Single
            xg = e.X
            yg = e.Y

            ' Clamp to the plot rectangle of gd; for example, if gl(gd) is 40 and e.X is 25, xg
            ' becomes 40 and In_Limits turns False.
            If xg < gl(gd) Then
                xg = gl(gd)
                In_Limits = False
            End If
            If xg > gr(gd) Then
                xg = gr(gd)
                In_Limits = False
            End If
            If yg < gt(gd) Then
                yg = gt(gd)
                In_Limits = False
            End If
            If yg > gb(gd) Then
                yg = gb(gd)
                In_Limits = False
            End If

            ' Zoom selection in the overview: the rectangle spans from the start corner m_X1/m_Y1
            ' to the current pointer.
            If view = 0 And m_Drawing = True Then

                lbXY_Cu.Visible = False

                'new coordinate is set
                m_X2 = xg
                m_Y2 = yg

                'previous painting is removed
                If Curve_Bmp(0) Is Nothing Then
                Else
                    ' Repainting the stored bitmap erases the previous band; without it, every
                    ' move would leave a trail of rectangles.
                    Curve_Obj(0).DrawImage(Curve_Bmp(0), 0, 0)
                End If

                'this painting is drawn
                mrect(0).X = m_X1 : mrect(0).Y = m_Y1
                mrect(1).X = m_X1 : mrect(1).Y = m_Y2
                mrect(2).X = m_X2 : mrect(2).Y = m_Y2
                mrect(3).X = m_X2 : mrect(3).Y = m_Y1
                mrect(4).X = m_X1 : mrect(4).Y = m_Y1

                rect_pen.DashStyle = Drawing2D.DashStyle.Solid
                Curve_Obj(0).DrawLines(rect_pen, mrect)

                ' Leaving here keeps the readout code below from running while a drag is in
                ' progress.
                Exit Sub

            ElseIf view = 1 And m_Drawing = True Then

                ' In view 1 a single straight line is dragged; its slope is what MouseUp turns
                ' into dP/dt.
                lbXY_Cu.Visible = False

                'new coordinate is set
                m_X2 = xg
                m_Y2 = yg

                'previous painting is removed
                If Curve_Bmp(0) Is Nothing Then
                Else
                    Curve_Obj(0).DrawImage(Curve_Bmp(0), 0, 0)
                End If

                'this painting is drawn
                Curve_Obj(0).DrawLine(Pens.BlueViolet, m_X1, m_Y1, m_X2, m_Y2)
                Exit Sub
            End If

            ' The readout is only shown in view 1 and only when no drag is active.
            If view = 1 Then
                If In_Limits = True Then
                    CuField.Cursor = Cursors.Cross
                    ty = YConvert_to_real(yg)
                    tx = XConvert_to_real(xg)
                    ' Pressure gets two decimals and time one; y=12.3 and x=250 give "12.30 bar  /
                    ' 250.0 ms".
                    msg = Format(ty, "##0.00") & " bar  /  " & Format(tx, "###0.0") & " ms"
                    lbXY_Cu.Text = msg
                    lbXY_Cu.Top = yg + CuField.Top
                    ' The label is placed at the pointer in form coordinates, shifted right by
                    ' Xunit(gd).
                    lbXY_Cu.Left = xg + CuField.Left + Xunit(gd)
                    lbXY_Cu.Visible = True
                    lbXY_Cu.BringToFront()

                Else
                    CuField.Cursor = Cursors.Default
                    lbXY_Cu.Visible = False
                End If
            End If

        Catch ex As Exception
            ' Any exception just ends the handler, leaving the label and cursor as they were.
            Exit Sub
        End Try

    End Sub

#End Region

#Region "CuField_MouseUp "

    Private Sub CuField_MouseUp(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles CuField.MouseUp

        If FormLoaded = False Then Exit Sub

        If Cu_refresh = True Then Exit Sub

        Dim tz_min, tz_max, Ty_min, Ty_max, d_fpt As Single
        Dim valid_Zone As Boolean
        Dim dPdt, v As Single
        valid_Zone = True

        Try
            ' Only acts while FirstPoint is set; it is cleared at once, so later releases do
            ' nothing until it is set again.
            If FirstPoint = True Then
                FirstPoint = False

                'previous painting is removed
                If Curve_Bmp(0) Is Nothing Then
                Else
                    Curve_Obj(0).DrawImage(Curve_Bmp(0), 0, 0)
                End If

                'cursor is changed
                CuField.Cursor = Cursors.Default
                m_Drawing = False

                Dim xg, yg As Single
                xg = e.X
                yg = e.Y

                ' Same clamping as in MouseMove, but without tracking whether the pointer was out
                ' of limits.
                If xg < gl(gd) Then
                    xg = gl(gd)
                End If
                If xg > gr(gd) Then
                    xg = gr(gd)
                End If
                If yg < gt(gd) Then
                    yg = gt(gd)
                End If
                If yg > gb(gd) Then
                    yg = gb(gd)
                End If

                m_X2 = xg
                m_Y2 = yg

                Ty_min = YConvert_to_real(m_Y1)
                Ty_max = YConvert_to_real(m_Y2)
                tz_min = XConvert_to_real(m_X1)
                tz_max = XConvert_to_real(m_X2)

                ' Swap so min is never above max, whatever direction the user dragged in.
                If tz_max < tz_min Then
                    v = tz_max
                    tz_max = tz_min
                    tz_min = v
                End If
                If Ty_max < Ty_min Then
                    v = Ty_max
                    Ty_max = Ty_min
                    Ty_min = v
                End If

                ' Spans under 1.0 in time or 0.01 in pressure count as invalid.
                If tz_max - tz_min < 1.0 Then
                    valid_Zone = False
                End If

                If Ty_max - Ty_min < 0.01 Then
                    valid_Zone = False
                End If

                ' An invalid zone keeps the previous P_ limits, but the screen is still refreshed
                ' and the key file still updated.
                If view = 0 Then
                    'valid zoom for the graph part

                    If valid_Zone = True Then
                        Ktests(ti).P_Xmin = tz_min
                        Ktests(ti).P_Xmax = tz_max
                        Ktests(ti).P_Ymin = Ty_min
                        Ktests(ti).P_Ymax = Ty_max
                    End If

                    Refresh_Screen_Curve()

                    KeyFile_Update(False, False, False, False, False, False, 0, ti, True)

                ElseIf view = 1 And Ktests(ti).Evaluation = 3 And tz_max > tz_min Then
                    'valid zoom for Pos.max. dP/dt

                    dPdt = 1000.0 * (Ty_max - Ty_min) / (tz_max - tz_min)
                    ' dPdt is 1000 times the pressure rise over the time span, e.g. 5 bar over 50
                    ' ms gives 100, capped at 9999. This branch only checks tz_max > tz_min, not
                    ' valid_Zone.
                    If dPdt > 9999.0 Then dPdt = 9999.0
                    Ktests(ti).dPdt = dPdt
                    ' The upper corner (latest time, highest pressure) is stored, whichever corner
                    ' the drag started from.
                    Ktests(ti).wpx = tz_max
                    Ktests(ti).wpy = Ty_max

                    If dPdt > 0 Then
                        ' Extends the line back to zero pressure and subtracts the test offset tz.
                        ' For example, tz_max=300, Ty_max=20, dPdt=100 gives 300-200=100, and with
                        ' tz=40 gives 60. It is skipped when dPdt is 0, which avoids a division by
                        ' zero.
                        d_fpt = tz_max - Ktests(ti).tz - (1000.0 * Ty_max / dPdt)
                        ' Kept within 0 and the end of the test's own time axis.
                        If d_fpt > Ktests(ti).O_Xmax Then d_fpt = Ktests(ti).O_Xmax
                        If d_fpt < 0.0 Then d_fpt = 0.0
                        Ktests(ti).t2 = d_fpt
                    End If

                    ' Clearing FormLoaded makes the mouse and button handlers exit early while the
                    ' refreshes run; it is set again afterwards and also in the Catch.
                    FormLoaded = False
                    Curve_Evaluation(ti)
                    Failure_Evaluation(ti)

                    Refresh_Eval_Results()
                    Procedure_Evaluation()
                    Refresh_Table()
                    Refresh_Results()
                    Refresh_Screen_Curve()
                    Refresh_Screen_Graph()
                    KeyFile_Update(False, False, False, False, False, False, 0, ti, True)

                    FormLoaded = True

                End If

            End If

        Catch ex As Exception
            ' Restoring the flag here keeps the form from ignoring all input after a failure in
            ' the chain.
            FormLoaded = True
            Exit Sub
        End Try

    End Sub

#End Region

#Region "cmdOver_Click "

    Private Sub cmdOver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOver.Click

        If FormLoaded = False Then Exit Sub

        ' Switching the view cancels a pending first point.
        FirstPoint = False
        view = 0

        Refresh_Screen_Curve()
        Refresh_Eval_Buttons()

        ' Only the button for the other view stays visible.
        cmdPart.Visible = True
        cmdOver.Visible = False

    End Sub

#End Region

#Region "cmdPart_Click "

    Private Sub cmdPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPart.Click

        If FormLoaded = False Then Exit Sub

        FirstPoint = False
        view = 1

        Refresh_Screen_Curve()
        Refresh_Eval_Buttons()

        cmdOver.Visible = True
        cmdPart.Visible = False

    End Sub

#End Region

#Region "cmdEval_1_Click "

    Private Sub cmdEval_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEval_1.Click

        If FormLoaded = False Then Exit Sub
        ' While Kglobal.locked is set, the evaluation mode cannot be changed.
        If Kglobal.locked = True Then Exit Sub

        ' Each button sets a mode: 1 and 2 here, 0 for B and 3 for M, followed by the full
        ' recompute and save.
        Ktests(ti).Evaluation = 1
        Refresh_Eval_Buttons()
        FormLoaded = False
        Curve_Evaluation(ti)
        Failure_Evaluation(ti)
        Refresh_Eval_Results()
        Procedure_Evaluation()
        Refresh_Table()
        Refresh_Results()
        Refresh_Screen_Curve()
        Refresh_Screen_Graph()
        KeyFile_Update(False, False, False, False, False, False, 0, ti, True)
        FormLoaded = True

    End Sub

#End Region

#Region "cmdEval_2_Click "

    Private Sub cmdEval_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEval_2.Click

        If FormLoaded = False Then Exit Sub
        If Kglobal.locked = True Then Exit Sub

        Ktests(ti).Evaluation = 2
        Refresh_Eval_Buttons()

        FormLoaded = False
        Curve_Evaluation(ti)
        Failure_Evaluation(ti)
        Refresh_Eval_Results()
        Procedure_Evaluation()
        Refresh_Table()
        Refresh_Results()
        Refresh_Screen_Curve()
        Refresh_Screen_Graph()
        KeyFile_Update(False, False, False, False, False, False, 0, ti, True)
        FormLoaded = True

    End Sub

#End Region

#Region "cmdEval_B_Click "

    Private Sub cmdEval_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEval_B.Click

        If FormLoaded = False Then Exit Sub
        If Kglobal.locked = True Then Exit Sub

        Ktests(ti).Evaluation = 0
        Refresh_Eval_Buttons()
        FormLoaded = False
        Curve_Evaluation(ti)
        Failure_Evaluation(ti)
        Refresh_Screen_Curve()
        Procedure_Evaluation()
        Refresh_Table()
        Refresh_Results()
        Refresh_Eval_Results()
        Refresh_Screen_Graph()
        KeyFile_Update(False, False, False, False, False, False, 0, ti, True)
        FormLoaded = True

    End Sub

#End Region

#Region "cmdEval_M_Click "

    Private Sub cmdEval_M_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEval_M.Click

        If FormLoaded = False Then Exit Sub
        If Kglobal.locked = True Then Exit Sub

        ' Mode 3 reruns nothing here; its values are computed in MouseUp once a line is drawn in
        ' view 1.
        Ktests(ti).Evaluation = 3
        Refresh_Eval_Buttons()

        'only valid for the work_area
        Refresh_Eval_Results()

    End Sub

#End Region

#Region "cmdNextCurve_Click "

    Private Sub cmdNextCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNextCurve.Click

        If FormLoaded = False Then Exit Sub

        ' ti is the test index used by every handler here; TestAct of procedure fs is kept in step
        ' with it.
        ti = next_curve
        Kproc(fs).TestAct = ti
        Search_Test_with_Curve()
        Refresh_Curve_Selection(ti)
        Refresh_Screen_Curve()
        Refresh_Eval_Buttons()
        Refresh_Eval_Results()

    End Sub

#End Region

#Region "cmdPreviousCurve_Click "

    Private Sub cmdPreviousCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreviousCurve.Click

        If FormLoaded = False Then Exit Sub

        ti = prev_curve
        Kproc(fs).TestAct = ti
        Search_Test_with_Curve()
        Refresh_Curve_Selection(ti)
        Refresh_Screen_Curve()
        Refresh_Eval_Buttons()
        Refresh_Eval_Results()

    End Sub

#End Region

#Region "ProdText_0_Leave "

    Private Sub ProdText_0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProdText_0.Leave

        If FormLoaded = False Then Exit Sub

        ' Copies the product text into the status bar panel once the box loses focus.
        sbp_Product.Text = ProdText_0.Text
    End Sub

#End Region

#Region "Chk_dPdt_CheckedChanged "

    Private Sub Chk_dPdt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_dPdt.CheckedChanged

        If FormLoaded = False Then Exit Sub

        ' Returning when the flag already matches keeps a setting with no change from marking the
        ' data as modified.
        If Show_dPdt = Chk_dPdt.Checked Then Exit Sub

        Show_dPdt = Chk_dPdt.Checked
        Refresh_Screen_Curve()
        USER_modified = True

    End Sub

#End Region

#Region "TabMain_Selecting "

    Private Sub TabMain_Selecting(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabMain.Selecting


        ' When Kglobal.is_upgrade is set, a tab change is cancelled with a beep while TabAudit is
        ' the selected tab.
        If Kglobal.is_upgrade = True Then
            If TabMain.SelectedTab Is TabAudit Then
                e.Cancel = True
                Beep()
            End If
        End If

    End Sub

#End Region


End Class
