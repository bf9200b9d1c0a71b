Public Class EvaluationTests

    ''' <summary>Types text into a cell of the test table and commits it with Enter, as a user edits it.</summary>
    Private Shared Sub Edit_Cell(ByVal main As K_MAIN, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        main.fgTable.CurrentCell = main.fgTable.Rows(row).Cells(col)
        main.fgTable.BeginEdit(True)
        main.fgTable.EditingControl.Text = text
        ' ProcessDialogKey is protected, so it is called by reflection. Passing Enter commits the
        ' edit the way a key press would. The pump afterwards lets the cell handlers and any
        ' message box run before the caller checks the result.
        GetType(DataGridView).GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.fgTable, New Object() {Keys.Enter})
        UI.Pump(200)
    End Sub

    <Fact>
    Public Sub Table_edits_refuse_series_10_and_0_and_save_series_concentration_comment_and_the_calc_flag()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   For k As Integer = 1 To 3
                       Device.Next_Test()
                   Next
                   Dim test As Integer = Kglobal.TestCnt - 1            ' not the last row: Enter moves on to the next
                   main.TabMain.SelectedTab = main.TabTable
                   UI.Pump(200)
                   ' The lookup runs again before each edit, finding the row whose column 2 holds
                   ' the test number instead of keeping one index.
                   Dim row As Func(Of Integer) = Function() main.fgTable.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(2).Value IsNot Nothing AndAlso CInt(r.Cells(2).Value) = test).Index
                   ' The message box answer is queued before each edit. Both 10 and 0 are expected
                   ' to raise "Series = 1 ... 9" and leave SerieNo at the 1 that Next_Test used.
                   For Each refused As String In {"10", "0"}
                       UI.Last_MsgBox = ""
                       UI.Answer_MsgBox(DialogResult.OK)
                       Edit_Cell(main, row(), 3, refused)
                       Assert.Equal("Series = 1 ... 9", UI.Last_MsgBox)
                       Assert.Equal(1, Ktests(test).SerieNo)
                   Next
                   Edit_Cell(main, row(), 3, "2")
                   Edit_Cell(main, row(), 4, "250")
                   Edit_Cell(main, row(), 10, "sieved")
                   ' The content click is raised on column 1 of the test's row, and the assert
                   ' below expects it to leave Calculation False.
                   GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.fgTable, New Object() {New DataGridViewCellEventArgs(1, row())})
                   Assert.True(K7_File_Read(DefPath & DefFile))
                   Assert.Equal(2, Ktests(test).SerieNo)
                   Assert.Equal(250, Ktests(test).Conc)
                   Assert.Equal("sieved", Ktests(test).comment.Trim)
                   Assert.False(Ktests(test).Calculation)
               End Sub)
    End Sub

    ''' <summary>A drag with the left button from (x1, y1) to (x2, y2), through the control's mouse events.</summary>
    Private Shared Sub Drag(ByVal field As Control, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        ' One loop raises all three events. The press uses (x1, y1), and the move and release both
        ' use (x2, y2), with one click and no wheel delta.
        For Each ev As String In {"OnMouseDown", "OnMouseMove", "OnMouseUp"}
            GetType(Control).GetMethod(ev, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(field, New Object() {New MouseEventArgs(MouseButtons.Left, 1, If(ev = "OnMouseDown", x1, x2), If(ev = "OnMouseDown", y1, y2), 0)})
        Next
    End Sub

    <Fact>
    Public Sub A_line_drawn_with_M_in_part_view_sets_dPdt_and_t2_by_hand()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Device.Next_Test()
                   xmax = 0                     ' as in a session without a Next test, on a product opened from disk
                   main.TabMain.SelectedTab = main.TabCurve
                   UI.Pump(300)
                   main.cmdPart.PerformClick()
                   main.cmdEval_M.PerformClick()
                   ' Pressing M in part view is expected to set Evaluation to 3.
                   Assert.Equal(3, Ktests(ti).Evaluation)
                   ' The points are fractions of the spans from gl(gd) to gr(gd) and from gb(gd)
                   ' toward gt(gd). x1 is 40% and y1 30%, while x2 is 50% and y2 60%. They are
                   ' converted to real values before the drag, so the expected slope uses the
                   ' program's own mapping.
                   Dim x1 As Integer = gl(gd) + 0.4! * (gr(gd) - gl(gd)), y1 As Integer = gb(gd) - 0.3! * (gb(gd) - gt(gd))
                   Dim x2 As Integer = gl(gd) + 0.5! * (gr(gd) - gl(gd)), y2 As Integer = gb(gd) - 0.6! * (gb(gd) - gt(gd))
                   Dim t1 As Single = XConvert_to_real(x1), t2 As Single = XConvert_to_real(x2)
                   Dim p1 As Single = YConvert_to_real(y1), p2 As Single = YConvert_to_real(y2)
                   Drag(main.CuField, x1, y1, x2, y2)
                   ' The slope is 1000 times pressure over time. For example, p1 = 2 and p2 = 4 at
                   ' t1 = 40 and t2 = 50 give 1000 * 2 / 10 = 200.
                   Dim dPdt As Single = 1000 * (p2 - p1) / (t2 - t1)
                   Assert.Equal(dPdt, Ktests(ti).dPdt, 0)
                   ' the tangent reaches 0 bar where the time is taken from the ignition
                   Assert.Equal(t2 - Ktests(ti).tz - 1000 * p2 / dPdt, Ktests(ti).t2, 1)
                   ' a click without a drag spans no time and leaves dP/dt as it was
                   Drag(main.CuField, x2, y2, x2, y2)
                   Assert.Equal(dPdt, Ktests(ti).dPdt, 0)
               End Sub)
    End Sub

    <Fact>
    Public Sub The_dPdt_trace_choice_is_kept_in_USER_dat()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim before As Boolean = Show_dPdt
                   ' Changing Checked runs the checkbox handler. It is expected to flip Show_dPdt
                   ' and set USER_modified so that USER_Write has a change to store.
                   main.Chk_dPdt.Checked = Not before
                   Assert.Equal(Not before, Show_dPdt)
                   Assert.True(USER_modified)
                   USER_Write()
                   ' The value in memory is reset before USER_Read, so the final assert can only
                   ' pass if USER_Write saved the choice.
                   Show_dPdt = before
                   USER_Read()
                   Assert.Equal(Not before, Show_dPdt)
               End Sub)
    End Sub
    Private Shared Sub Click_Row(ByVal grid As DataGridView, ByVal row As Integer)
        ' The click lands 5 pixels into column 0, halfway down the row. GetCellDisplayRectangle
        ' returns an empty rectangle for a row that is not displayed, so such a row would be
        ' clicked at (5, 0).
        Dim r As Rectangle = grid.GetCellDisplayRectangle(0, row, True)
        For Each ev As String In {"OnMouseDown", "OnMouseUp"}
            Dim mouse As Reflection.MethodInfo = GetType(DataGridView).GetMethod(ev, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            mouse.Invoke(grid, New Object() {New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + r.Height \ 2, 0)})
        Next
        UI.Pump(200)
    End Sub

    <Fact>
    Public Sub Picking_a_procedure_shows_its_results()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   ProductFilesTests.New_Product("Picked.K20")
                   ' The simulated test goes to the procedure in row 1. Picking row 2 then shows
                   ' the procedure with no test, and pnlPmax is expected hidden there.
                   Click_Row(main.fgProc, 1)
                   FilesTests.Simulated_Test()
                   Dim tested As Short = fs
                   Click_Row(main.fgProc, 2)
                   Dim other As Short = fs, otherShown As Boolean = main.pnlPmax.Visible
                   Click_Row(main.fgProc, 1)
                   Assert.Equal({1S, 2S, 1S}, {tested, other, fs})
                   Assert.False(otherShown)
                   Assert.True(main.pnlPmax.Visible)
                   ' The Pmax cell is expected to use the same "###0.0" format as the procedure's
                   ' stored Pmax.
                   Assert.Equal(Format(Kproc(1).Pmax, "###0.0"), main.fgPmax.Rows(0).Cells(1).Value)
                   Assert.Equal(1, main.fgProc.CurrentRow.Index)
                   ' at a start the list is shown for the first time, its handle made when Show_KeyFile shows it
                   main.fgProc.Visible = False
                   ' DestroyHandle is protected and is called by reflection. Show_KeyFile must
                   ' then restore the current row to index 1 when it recreates the list.
                   GetType(Control).GetMethod("DestroyHandle", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.fgProc, Nothing)
                   main.Show_KeyFile()
                   Assert.Equal(1, main.fgProc.CurrentRow.Index)
               End Sub)
    End Sub
    ''' <summary>Two simulated tests in a new product, with the curve tab in front.</summary>
    Private Shared Function Two_Tests(ByVal main As K_MAIN, ByVal name As String) As Short
        Device.Main_Window()
        ProductFilesTests.New_Product(name)
        FilesTests.Simulated_Test()
        FilesTests.Simulated_Test()
        main.TabMain.SelectedTab = main.TabCurve
        UI.Pump(300)
        ' Kglobal.TestCnt after the second simulated test is returned as the number of the newest
        ' test.
        Return CShort(Kglobal.TestCnt)
    End Function

    <Fact>
    Public Sub Previous_curve_and_PgDn_step_through_the_procedure_s_tests()
        UI.Run(Sub()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim last As Short = Two_Tests(main, "Curves.K20")
                   Dim shown As Short = ti
                   main.cmdPreviousCurve.PerformClick()
                   Dim previous As Short = ti
                   ' PageDown is raised through the protected OnKeyDown. It is expected to undo
                   ' Previous curve, taking ti from last - 1 back to last, and TestAct follows the
                   ' shown test.
                   GetType(K_MAIN).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, New Object() {New KeyEventArgs(Keys.PageDown)})
                   Assert.Equal({last, CShort(last - 1), last}, {shown, previous, ti})
                   Assert.Equal(last, Kproc(fs).TestAct)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_drag_in_overview_sets_the_part_view_and_is_saved()
        UI.Run(Sub()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim last As Short = Two_Tests(main, "Zoom.K20")
                   main.cmdOver.PerformClick()
                   ' The drag runs from 20% across and 10% up to 60% across and 70% up. The
                   ' expected zoom holds the converted corners in drag order as Xmin, Xmax, Ymin,
                   ' Ymax, and it must match the values read back from the file.
                   Dim x1 As Integer = gl(gd) + 0.2! * (gr(gd) - gl(gd)), y1 As Integer = gb(gd) - 0.1! * (gb(gd) - gt(gd))
                   Dim x2 As Integer = gl(gd) + 0.6! * (gr(gd) - gl(gd)), y2 As Integer = gb(gd) - 0.7! * (gb(gd) - gt(gd))
                   Dim zoom As Single() = {XConvert_to_real(x1), XConvert_to_real(x2), YConvert_to_real(y1), YConvert_to_real(y2)}
                   Drag(main.CuField, x1, y1, x2, y2)
                   Assert.True(K7_File_Read(DefPath & DefFile))
                   Assert.Equal(zoom, {Ktests(last).P_Xmin, Ktests(last).P_Xmax, Ktests(last).P_Ymin, Ktests(last).P_Ymax})
               End Sub)
    End Sub

    <Fact>
    Public Sub Evaluation_buttons_1_2_and_B_take_channel_1_channel_2_or_both_and_save()
        UI.Run(Sub()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Device.Main_Window()
                   Device.Next_Test()
                   main.TabMain.SelectedTab = main.TabCurve
                   UI.Pump(300)
                   Dim pex As New List(Of Single)
                   ' Pex is recorded after each button. B is expected to give the mean of both
                   ' channels, so for example 7.0 and 6.4 give 6.7.
                   For Each button As Button In {main.cmdEval_1, main.cmdEval_2, main.cmdEval_B}
                       button.PerformClick()
                       pex.Add(Ktests(ti).Pex)
                   Next
                   Dim test As Short = ti
                   Assert.NotEqual(Ktests(test).C1_Pex, Ktests(test).C2_Pex)
                   Assert.Equal({Ktests(test).C1_Pex, Ktests(test).C2_Pex, (Ktests(test).C1_Pex + Ktests(test).C2_Pex) / 2}, pex)
                   Assert.True(K7_File_Read(DefPath & DefFile))
                   ' After B the saved Evaluation is 0 and the saved Pex is the mean.
                   Assert.Equal(0, Ktests(test).Evaluation)
                   Assert.Equal(pex(2), Ktests(test).Pex)
               End Sub)
    End Sub

    <Fact>
    Public Sub The_graph_tab_draws_the_procedure_s_valid_tests()
        UI.Run(Sub()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Two_Tests(main, "Graph.K20")
                   main.TabMain.SelectedTab = main.TabGraph
                   UI.Pump(300)
                   ' XCol is stored as an ARGB integer. Colours samples every fourth pixel, so the
                   ' marked colour must cover sampled pixels in both graph fields.
                   Dim marked As Integer = Color.FromArgb(CInt(Kproc(fs).XCol)).ToArgb
                   Assert.Contains(marked, ExportTests.Colours(main.GrField0.Image))
                   Assert.Contains(marked, ExportTests.Colours(main.GrField1.Image))
               End Sub)
    End Sub

    <Fact>
    Public Sub The_audit_tab_shows_the_file_s_trail_and_users()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   ProductFilesTests.New_Product("Audited.K20")
                   main.TabMain.SelectedTab = main.TabAudit
                   UI.Pump(300)
                   ' Each row is flattened to "a;b;c" and the rows are joined with "|", so
                   ' Contains can match a whole row's leading cells. User cells are trimmed, but
                   ' trail cells are not.
                   Dim trail As String = String.Join("|", main.fgAudit.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(";", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))))
                   Dim users As String = String.Join("|", main.fgUsers.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(";", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value).Trim))))
                   Assert.Same(main.TabAudit, main.TabMain.SelectedTab)
                   Assert.Contains("New file created", trail)
                   Assert.Contains("Ad;AD;" & GetAuthorizationName(myUser.power), users)
               End Sub)
    End Sub
End Class
