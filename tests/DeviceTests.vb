''' <summary>The serial jobs, each through the program's own form and K_COMM against the stand-in.</summary>
Public Class DeviceTests

    ''' <summary>Opens a dialog by its menu code and acts on it once Timer_Main has run it until ready.</summary>
    Private Shared Sub Dialog(Of T As Form)(ByVal code As Short, ByVal ready As Func(Of T, Boolean), ByVal act As Action(Of T))
        ' The handler is registered before Menu_Branch opens the form, so it is already waiting
        ' when the form is shown. It pumps messages until ready holds, for at most 60000 ms, then
        ' runs act and closes the form itself.
        UI.WhenShown(Of T)(Sub(f)
                               UI.Pump_Until(Function() ready(f), 60000)
                               act(f)
                               f.Close()
                           End Sub)
        ' The menu codes these tests pass are 30 for K_COM, 50 for K_IO, 70 for K_MEAS, 130 for
        ' K_SETUP and 160 for K_VARS.
        Menu_Branch(code)
    End Sub

    <Fact>
    Public Sub Start_identifies_the_controller_on_RS232()
        UI.Run(Sub()
                   Device.Main_Window()
                   Assert.Equal("K332AN - 9915", ctrlsys)
                   Assert.Equal(120345, Ctrlsys_serial)
                   Assert.Equal(7, Ctrlsys_unit)
                   Assert.Contains("RS232", Global.TELTEFEN.My.MyProject.Forms.K_MAIN.sbp_Comm.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Interface_check_writes_and_reads_back_without_failures()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim counts As String = ""
                   ' The ready check waits for at least three counted writes. The four label
                   ' values are packed into one "/"-joined string inside the form's lifetime, so
                   ' they survive its Close. For example, "5/0/0/0" splits into 5 writes and zero
                   ' write, read and total failures.
                   Dialog(Of K_COM)(30, Function(f) CInt(f.lb_write.Text) >= 3, Sub(f) counts = f.lb_write.Text.Trim & "/" & f.lb_wfail.Text.Trim & "/" & f.lb_rfail.Text.Trim & "/" & f.lb_failures.Text.Trim)
                   Dim c() As String = counts.Split("/"c)
                   Assert.True(CInt(c(0)) >= 3, counts)
                   Assert.Equal("0/0/0", c(1) & "/" & c(2) & "/" & c(3))
               End Sub)
    End Sub

    <Fact>
    Public Sub Interface_check_counts_the_writes_that_get_no_answer()
        UI.Run(Sub()
                   Dim line As Device = Device.Main_Window()
                   line.Stop()
                   Dim wfail As Integer
                   Try
                       ' The ready check waits only until the first unanswered write has been
                       ' counted.
                       Dialog(Of K_COM)(30, Function(f) CInt(f.lb_wfail.Text) > 0, Sub(f) wfail = CInt(f.lb_wfail.Text))
                   Finally
                       line.Start()
                   End Try
                   Assert.True(wfail > 0)
               End Sub)
    End Sub

    <Fact>
    Public Sub IO_port_shows_the_active_low_inputs()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim leds As String = ""
                   ' The ready check waits for LedOn_0. The expected "True/False/False" means only
                   ' input 0 reads as on among the three shown.
                   Dialog(Of K_IO)(50, Function(f) f.LedOn_0.Visible, Sub(f) leds = f.LedOn_0.Visible & "/" & f.LedOn_1.Visible & "/" & f.LedOn_2.Visible)
                   Assert.Equal("True/False/False", leds)
               End Sub)
    End Sub

    <Fact>
    Public Sub Pressure_sensors_offset_passes_and_the_offsets_are_stored()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim note As String = "", pressure As String = ""
                   ' The ready check is always True because act does its own waiting. It waits up
                   ' to 20 s for the offset note, then up to 10 s for row 2 of the pressure grid.
                   ' There, "" & CStr(...) turns a Nothing cell into "" before the Trim.
                   Dialog(Of K_MEAS)(70, Function(f) True, Sub(f)
                                                  f.MnuOffset.PerformClick()
                                                  f.cmdOffsetStart.PerformClick()
                                                  UI.Pump_Until(Function() f.lbOffset_note.Text = "done", 20000)
                                                  note = f.lbOffset_note.Text
                                                  f.cmdOffsetExit.PerformClick()
                                                  UI.Pump_Until(Function() ("" & CStr(f.fgPressure.Rows(2).Cells(1).Value)).Trim = "0.00", 10000)
                                                  pressure = f.fgPressure.Rows(2).Cells(1).Value.ToString
                                              End Sub)
                   Assert.Equal("done", note)
                   Assert.Equal("0.00", pressure.Trim)
                   ' vx and n select variable J number 1 for GetVar, and the value it reads from
                   ' the controller is checked in vw.
                   vx = "J" : n = 1 : GetVar()
                   Assert.Equal(9, vw)
               End Sub)
    End Sub

    <Fact>
    Public Sub Pressure_sensors_find_a_faulty_amplifier()
        UI.Run(Sub()
                   Dim line As Device = Device.Main_Window()
                   line.Start("--faulty")
                   Dim offsetNote As String = "", testNote As String = ""
                   Try
                       Dialog(Of K_MEAS)(70, Function(f) True, Sub(f)
                                                      f.MnuOffset.PerformClick()
                                                      f.cmdOffsetStart.PerformClick()
                                                      UI.Pump_Until(Function() f.lbOffset_note.Text = "faulty !", 20000)
                                                      offsetNote = f.lbOffset_note.Text
                                                      ' Channel 1 is chosen before the test run, and its
                                                      ' note is expected to read "check settings !".
                                                      f.MnuChannel(1)
                                                      f.cmdTestStart.PerformClick()
                                                      UI.Pump_Until(Function() f.lbTest_note.Text = "check settings !", 20000)
                                                      testNote = f.lbTest_note.Text
                                                  End Sub)
                   Finally
                       line.Start()
                   End Try
                   Assert.Equal("faulty !", offsetNote)
                   Assert.Equal("check settings !", testNote)
               End Sub)
    End Sub

    <Fact>
    Public Sub Controller_setup_runs_the_memory_tests_reads_the_record_and_writes_a_check()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim seen As String = "", setup As String = "", check As String = ""
                   ' Clearing Last_MsgBox means the wait after cmd_Update only ends on a message
                   ' box raised by this update.
                   UI.Last_MsgBox = ""
                   ' The ready check waits until txtUnit is filled, which is when the record read
                   ' from the controller is on the form.
                   Dialog(Of K_SETUP)(130, Function(f) f.txtUnit.Text <> "", Sub(f)
                                                                             seen = f.lb_RAM.Text & "/" & f.lb_EPROM.Text & "/" & f.lb_version.Text & "/" & f.txtSerial.Text & "/" & f.txtUnit.Text
                                                                             setup = f.txtDate_setup.Text & " " & f.txtName_setup.Text
                                                                             ' The final assert expects today's date in the check
                                                                             ' field, which this button is used to set before the
                                                                             ' name is typed.
                                                                             f.cmd_now_check.PerformClick()
                                                                             f.txtName_check.Text = "ad"
                                                                             UI.Answer_MsgBox(DialogResult.OK)
                                                                             f.cmd_Update.PerformClick()
                                                                             UI.Pump_Until(Function() UI.Last_MsgBox <> "", 30000)
                                                                             If f.cmd_Update.Visible Then UI.Answer_MsgBox(DialogResult.Yes)   ' refused: quit anyway
                                                                         End Sub)
                   ' Setting the My.Forms entry to Nothing drops the used form. The next Dialog
                   ' then shows a new K_SETUP, so its check fields come from a fresh read.
                   Global.TELTEFEN.My.MyProject.Forms.K_SETUP = Nothing
                   Dialog(Of K_SETUP)(130, Function(f) f.txtName_check.Text <> "", Sub(f) check = f.txtDate_check.Text & " " & f.txtName_check.Text)
                   Assert.Equal("passed/passed/120/120345/7", seen)
                   Assert.Equal(Format(#6/9/2015#, "Short Date") & " BM", setup)   ' the maker's first setup
                   Assert.Equal("Data written ...", UI.Last_MsgBox)
                   ' The name typed as "ad" is expected back as "AD".
                   Assert.Equal(Format(Today, "Short Date") & " AD", check)
               End Sub)
    End Sub

    <Fact>
    Public Sub Variables_are_all_read_and_an_edit_is_written()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim x5 As String = ""
                   ' The ready check waits until the last row's value cell is filled, so every
                   ' variable has been read. Y03 is changed through the grid's editing control and
                   ' EndEdit, so the form's own edit handling sends the value.
                   Dialog(Of K_VARS)(160, Function(f) f.fg.Rows(f.fg.Rows.Count - 1).Cells(1).Value IsNot Nothing, Sub(f)
                                                     For Each r As DataGridViewRow In f.fg.Rows
                                                         If r.Cells(0).Value IsNot Nothing AndAlso r.Cells(0).Value.ToString.Trim = "X05" Then x5 = r.Cells(1).Value.ToString.Trim
                                                         If r.Cells(0).Value IsNot Nothing AndAlso r.Cells(0).Value.ToString.Trim = "Y03" Then
                                                             f.fg.CurrentCell = r.Cells(1)
                                                             f.fg.BeginEdit(True)
                                                             f.fg.EditingControl.Text = "77"
                                                             f.fg.EndEdit()
                                                         End If
                                                     Next
                                                 End Sub)
                   Assert.Equal("12", x5)
                   vx = "Y" : n = 3 : GetVar()
                   Assert.Equal(77, vw)
               End Sub)
    End Sub

    <Fact>
    Public Sub Next_test_stores_the_curve_and_the_values_the_controller_measured()
        UI.Run(Sub()
                   Device.Main_Window()
                   ' The count is taken before the run so the check holds whatever earlier tests
                   ' added. The new test is then the one at Kglobal.TestCnt.
                   Dim tests As Integer = Kglobal.TestCnt
                   Device.Next_Test()
                   Assert.Equal(tests + 1, Kglobal.TestCnt)
                   With Ktests(Kglobal.TestCnt)
                       Assert.True(.valid)
                       Assert.Equal(7.0!, .C1_Pex)
                       Assert.Equal(60.0!, .tvSet)
                       Assert.InRange(.C1_dPdt, 250, 300)
                       ' The peak raw sample of channel 1 is expected as 700. ExportTests divides
                       ' samples by 100, so 700 / 100 = 7.00 bar, matching C1_Pex.
                       Assert.Equal(700.0!, .pressure_1(Array.IndexOf(.pressure_1, .pressure_1.Max)))
                   End With
               End Sub)
    End Sub
End Class
