''' <summary>
''' Drives the tool dialogs that the main window's menu opens, on the UI worker thread, and checks
''' the text they show. Each test registers its UI.WhenShown callback before clicking the menu item,
''' because the dialog runs modally and the callback has to act from inside its message loop.
''' Message boxes and file dialogs raised by a button are answered the same way, by queuing
''' Answer_MsgBox or Answer_FileDialog before that click. Results are copied into local strings
''' inside the callback and asserted only after the menu click returns. The procedure tests also
''' write files under the program folder and check them through K7_File_Read and by reopening them.
''' </summary>
Public Class ToolsTests

    <Fact>
    Public Sub Extrapolate_gives_Pmax_and_Kmax_at_the_target_energy_and_checks_the_order_of_energies()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim pmax As String = "", kmax As String = "", order As String = ""
                   ' The energies 100, 1000 and 10000 lie a decade apart. The expected Pmax of 10
                   ' and Kmax of 200 carry the step from low to high (+2 bar and +50) on for one
                   ' more decade.
                   UI.WhenShown(Of E_ESTIM)(Sub(f)
                                                f.Txt_IEL.Text = "100"
                                                f.Txt_IEH.Text = "1000"
                                                f.Txt_IEE.Text = "10000"
                                                f.Txt_PL.Text = "6"
                                                f.Txt_PH.Text = "8"
                                                f.Txt_KL.Text = "100"
                                                f.Txt_KH.Text = "150"
                                                f.cmdCalculate.PerformClick()
                                                pmax = f.result_Pmax.Text
                                                kmax = f.result_Kmax.Text
                                                ' A measured high energy above the target energy has
                                                ' to be refused with a message box. Its answer is
                                                ' queued before the click because the box is modal
                                                ' and would otherwise block the callback.
                                                f.Txt_IEH.Text = "20000"
                                                UI.Answer_MsgBox(DialogResult.OK)
                                                f.cmdCalculate.PerformClick()
                                                order = UI.Last_MsgBox
                                                ' Equal low and high energies make the next refusal.
                                                ' The expected pmax ending in "/" shows that
                                                ' result_Pmax is empty after it.
                                                f.Txt_IEH.Text = "100"
                                                UI.Answer_MsgBox(DialogResult.OK)
                                                f.cmdCalculate.PerformClick()
                                                pmax &= "/" & f.result_Pmax.Text
                                                f.Close()
                                            End Sub)
                   ' PerformClick returns only after the callback has closed the form, so the
                   ' captured strings are complete by the time the asserts run.
                   main.MnuExtrapol.PerformClick()
                   Global.TELTEFEN.My.MyProject.Forms.E_ESTIM = Nothing    ' disposed here, not by the finalizer after the run
                   ' The expected texts are formatted in the current culture, so they match the
                   ' decimal separator of the machine that runs the test.
                   Assert.Equal((10.0).ToString("##0.0") & "/", pmax)
                   Assert.Equal("200", kmax)
                   ' order holds the text of the higher-than-target refusal. Last_MsgBox, read on
                   ' the next line, holds the box answered after it, the one for equal energies.
                   Assert.Contains("IE maximum, measured  >  extrapolated to  IE", order)
                   ' equal measured energies
                   Assert.Contains("IE minimum, measured  >=  IE maximum, measured", UI.Last_MsgBox)
               End Sub)
    End Sub

    <Fact>
    Public Sub Calculator_gives_Pmax_at_a_temperature_and_refuses_one_above_300_C()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim result As String = "", refused As String = "", cleared As String = ""
                   UI.WhenShown(Of K_CCTR)(Sub(f)
                                               ' _Txt_3 of 10 and _Txt_4 of 100 are expected to
                                               ' give 8.1, compared in the culture's number format.
                                               f._Txt_3.Text = "10"
                                               f._Txt_4.Text = "100"
                                               f.cmdCalculate.PerformClick()
                                               result = f.Result.Text
                                               ' 350 lies above the 20 to 300 range named by the
                                               ' error text. Lbl_Error has to be visible, and
                                               ' Result has to be emptied rather than left at 8.1.
                                               f._Txt_4.Text = "350"
                                               f.cmdCalculate.PerformClick()
                                               refused = If(f.Lbl_Error.Visible, f.Lbl_Error.Text, "")
                                               cleared = f.Result.Text
                                               f.Close()
                                           End Sub)
                   main.MnuCalculate.PerformClick()
                   Global.TELTEFEN.My.MyProject.Forms.K_CCTR = Nothing    ' disposed here, not by the finalizer after the run
                   Assert.Equal((8.1).ToString, result)
                   Assert.Equal("valid only for temperatures:  20 ... 300°C", refused)
                   Assert.Equal("", cleared)
               End Sub)
    End Sub

    <Fact>
    Public Sub Partial_pressure_2_fills_inert_gas_to_the_oxygen_level_reduces_it_when_the_fuel_share_is_too_high_and_checks_ranges()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim fills As String = "", reduced As String = "", note As String = "", refused As String = ""
                   UI.WhenShown(Of K_PART)(Sub(f)
                                               ' With 20.8 % oxygen in both air fields and 10 %
                                               ' asked for, the expected middle fill matches 0.1 +
                                               ' (1 − 10 / 20.8) ≈ 0.1 + 0.519 = 0.619, on the way
                                               ' to the final 1 bar.
                                               f.Pxe.Text = "0.1"
                                               f.PiTxt.Text = "1"
                                               f.PzTxt.Text = "21"
                                               f.LAir1.Text = "20.8"
                                               f.LAir2.Text = "20.8"
                                               f.LO2.Text = "10"
                                               f.Lgas.Text = "0"
                                               f.cmdCalculate.PerformClick()
                                               fills = f.Px_1.Text & " " & f.Px_2.Text & " " & f.Px_3.Text
                                               ' With 60 % fuel only 40 % of the mixture is air,
                                               ' holding at most 0.4 × 20.8 = 8.32 % oxygen. The
                                               ' requested 10 is expected to be lowered to that
                                               ' value, with the note set.
                                               f.Lgas.Text = "60"
                                               f.cmdCalculate.PerformClick()
                                               reduced = f.LO2.Text
                                               note = f.lbNote.Text
                                               ' A Pxe of 2 lies outside 0 to 1 bar, and the range
                                               ' is expected in lbNote, not in a message box.
                                               f.Pxe.Text = "2"
                                               f.cmdCalculate.PerformClick()
                                               refused = f.lbNote.Text
                                               f.Close()
                                           End Sub)
                   main.MnuPP_2.PerformClick()
                   Global.TELTEFEN.My.MyProject.Forms.K_PART = Nothing    ' disposed here, not by the finalizer after the run
                   ' Each expected fill is formatted with "#0.000", so 0.1 is compared as 0.100
                   ' and 1.0 as 1.000.
                   Assert.Equal(String.Join(" ", {0.1, 0.619, 1.0}.Select(Function(v) v.ToString("#0.000"))), fills)
                   Assert.Equal(8.32, CDbl(reduced), 3)
                   Assert.Equal("oxygen concentration reduced !", note)
                   Assert.Equal("0 <= Pe <= 1 bar (abs.)", refused)
               End Sub)
    End Sub
    ''' <summary>Opens Tools > Partial Pressure through menu, runs each set of fields and returns the title, the three fills and the note of each run.</summary>
    Private Function Partial_Pressure(ByVal menu As ToolStripMenuItem, ParamArray runs As Action(Of K_PART)()) As List(Of String)
        ' Every run works on the same open form, so fields set by an earlier run stay in place for
        ' the later ones. The note is recorded only while lbNote is visible; otherwise an empty
        ' string is recorded.
        Dim seen As New List(Of String)
        UI.WhenShown(Of K_PART)(Sub(f)
                                    For Each fill As Action(Of K_PART) In runs
                                        fill(f)
                                        f.cmdCalculate.PerformClick()
                                        seen.Add(f.Text & "|" & f.Px_1.Text & " " & f.Px_2.Text & " " & f.Px_3.Text & "|" & If(f.lbNote.Visible, f.lbNote.Text, ""))
                                    Next
                                    f.Close()
                                End Sub)
        ' The callback is registered before this click, and the click returns after the callback
        ' closes the form, so seen holds one entry per run.
        menu.PerformClick()
        Return seen
    End Function

    Private Function Fills(ByVal ParamArray bar As Double()) As String
        ' Three decimals with at least one digit before the point; 0.15 becomes 0.150, matching
        ' the expected fill strings.
        Return String.Join(" ", bar.Select(Function(v) v.ToString("#0.000")))
    End Function

    <Fact>
    Public Sub Partial_pressures_1_3_4_5_give_the_fills_of_their_case_the_container_pressure_and_what_is_not_applicable()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim gas1 = Partial_Pressure(main.MnuPP_1, Sub(f) f.Lgas.Text = "5")
                   ' The second run keeps Lgas at 5 and only raises Pz to 35, above the 20 to 30
                   ' bar range. Its fills are therefore expected empty, with the range shown as
                   ' the note.
                   Dim gas3 = Partial_Pressure(main.MnuPP_3, Sub(f) f.Lgas.Text = "5", Sub(f) f.PzTxt.Text = "35")
                   Dim gas4 = Partial_Pressure(main.MnuPP_4,
                                               Sub(f)
                                                   ' A fuel share of 10 % with 5 % oxygen and LAir2 at
                                                   ' 0 is expected to fill 0.2, 0.288 and 0.4. The next
                                                   ' run asks for 20.8 % oxygen with the fuel still at
                                                   ' 10 %; it gets the reduction note, and its middle
                                                   ' fill equals its first.
                                                   f.Lgas.Text = "10" : f.LO2.Text = "5" : f.LAir2.Text = "0"
                                               End Sub,
                                               Sub(f)
                                                   f.LO2.Text = "20.8" : f.LAir2.Text = "20.8"
                                               End Sub)
                   Dim dust5 = Partial_Pressure(main.MnuPP_5,
                                                Sub(f)
                                                    ' The dust case with 5 % oxygen and LAir2 at 0
                                                    ' expects 0.288, 0.4 and 0.4. With 1 % it expects
                                                    ' "not applicable !" while the fills are still
                                                    ' shown.
                                                    f.LO2.Text = "5" : f.LAir2.Text = "0"
                                                End Sub,
                                                Sub(f) f.LO2.Text = "1")
                   ' Cleared once, after all four menus have each shown and closed the partial
                   ' pressure form.
                   Global.TELTEFEN.My.MyProject.Forms.K_PART = Nothing
                   ' 20 l sphere, 0.6 l container from 21 bar: the sphere is filled to Pk = 0.4 bar before the dust is blown in
                   Assert.Equal({" Gas / Air,   quiescent|" & Fills(0.15, 1, 1) & "|"}, gas1)
                   Assert.Equal({" Dust / Gas / Air,   turbulent|" & Fills(0.15, 0.4, 0.4) & "|",
                                 " Dust / Gas / Air,   turbulent|  |20 <= Pz <= 30 bar (abs.)"}, gas3)
                   Assert.Equal({" Dust / Gas / Air / Inert gas,   turbulent|" & Fills(0.2, 0.288, 0.4) & "|",
                                 " Dust / Gas / Air / Inert gas,   turbulent|" & Fills(0.2, 0.2, 0.4) & "|oxygen concentration reduced !"}, gas4)
                   Assert.Equal({" Dust / Air / Inert gas,   turbulent|" & Fills(0.288, 0.4, 0.4) & "|",
                                 " Dust / Air / Inert gas,   turbulent|" & Fills(0.48, 0.4, 0.4) & "|not applicable !"}, dust5)
               End Sub)
    End Sub

    <Fact>
    Public Sub Calculator_scales_Pmax_and_Kmax_to_the_initial_pressure_within_its_ranges_and_converts_units()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim seen As New List(Of String)
                   Dim helpLanguage As Integer = HelpLang
                   ' The tooltip text depends on HelpLang, so German is set before the form opens.
                   ' The previous value is put back once the form has closed.
                   HelpLang = cGerm
                   UI.WhenShown(Of K_CCTR)(Sub(f)
                                               seen.Add(f.ToolTip1.GetToolTip(f.cmdCalculate))
                                               ' RadioButton2 asks for Pmax at Pi, and 8 at 2026 is
                                               ' expected to give 16.0. R_Desc supplies the caption
                                               ' that goes in front of the result.
                                               f.RadioButton2.Checked = True
                                               f._Txt_2.Text = "8"
                                               f._Txt_4.Text = "2026"
                                               f.cmdCalculate.PerformClick()
                                               seen.Add(f.R_Desc.Text & f.Result.Text)
                                               ' RadioButton3 asks for Kmax. 4000 lies above the 0
                                               ' to 3000 mbar range, so Result has to stay empty
                                               ' and Lbl_Error has to be visible. The next run, at
                                               ' 2026, expects 200.
                                               f.RadioButton3.Checked = True
                                               f._Txt_2.Text = "100"
                                               f._Txt_4.Text = "4000"
                                               f.cmdCalculate.PerformClick()
                                               seen.Add(f.R_Desc.Text & f.Result.Text & If(f.Lbl_Error.Visible, f.Lbl_Error.Text, ""))
                                               f._Txt_4.Text = "2026"
                                               f.cmdCalculate.PerformClick()
                                               seen.Add(f.Result.Text)
                                               ' result_convert is read right after txt_convert is
                                               ' set, with no click, so the conversion has to
                                               ' follow the text change itself. With entry 19 and
                                               ' an input of 0, the expected result is "?".
                                               f.cbo_convert.SelectedIndex = 9
                                               f.txt_convert.Text = "10"
                                               seen.Add(f.result_convert.Text)
                                               f.cbo_convert.SelectedIndex = 0
                                               f.txt_convert.Text = "212"
                                               seen.Add(f.result_convert.Text)
                                               f.cbo_convert.SelectedIndex = 19
                                               f.txt_convert.Text = "0"
                                               seen.Add(f.result_convert.Text)
                                               f.Close()
                                           End Sub)
                   main.MnuCalculate.PerformClick()
                   Global.TELTEFEN.My.MyProject.Forms.K_CCTR = Nothing
                   HelpLang = helpLanguage
                   Assert.Equal({" Berechnen  (Eingabe-Taste) ",
                                 "Pmax at Pi " & (16.0).ToString,
                                 "Kmax at Pi valid only for Pi:  0 ... 3000 mbar,abs",
                                 (200.0).ToString,
                                 (0.69).ToString("##0.0#"),
                                 (100.0).ToString("###0.0"),
                                 "?"}, seen)
               End Sub)
    End Sub
    <Fact>
    Public Sub Procedures_of_the_current_file_changed_and_OK_are_stored_in_the_file()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   ' OK in the current-procedure dialog is expected to store its values in
                   ' Procedures.K20. The file is read back to check tvSet, XParName and the user
                   ' name.
                   ProductFilesTests.New_Product("Procedures.K20")
                   UI.WhenShown(Of K_PROC)(Sub(f)
                                               f.cbotv.Text = "120"
                                               f.XPName.Text = "moisture"
                                               f.cmdOK.PerformClick()
                                           End Sub)
                   main.MnuProcedures_current.PerformClick()
                   Global.TELTEFEN.My.MyProject.Forms.K_PROC = Nothing
                   Assert.True(K7_File_Read(DefPath & "Procedures.K20"))
                   Assert.Equal(120, Kproc(fs).tvSet)
                   Assert.Equal("moisture", Kproc(fs).XParName.Trim)
                   Assert.Equal("Ad", Kprhead.username.Trim)
                   ' the concentration alone changed
                   UI.WhenShown(Of K_PROC)(Sub(f)
                                               ' Conc is compared only after the file has been read
                                               ' again, so the value checked is the one OK stored.
                                               f.cbogm3.Text = "250"
                                               f.cmdOK.PerformClick()
                                           End Sub)
                   main.MnuProcedures_current.PerformClick()
                   Global.TELTEFEN.My.MyProject.Forms.K_PROC = Nothing
                   Assert.True(K7_File_Read(DefPath & "Procedures.K20"))
                   Assert.Equal(250, Kproc(fs).Conc)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_procedure_file_is_saved_defaulted_opened_again_and_taken_by_a_new_product()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim shown As New List(Of String)
                   ' myPath ends in a backslash, which is trimmed before "/" is added so that the
                   ' name has a single separator.
                   Dim fineFile As String = myPath.TrimEnd("\"c) & "/PROC_fine.dat"
                   UI.WhenShown(Of K_PROC)(Sub(f)
                                               f.cbotv.Text = "90"
                                               ' Save, Default and Open each raise a dialog or a
                                               ' box, so each answer is queued just before its
                                               ' click. The Yes answers the box that Default
                                               ' raises.
                                               UI.Answer_FileDialog(main.SaveFileDialog, fineFile)
                                               f.cmdSave.PerformClick()
                                               UI.Answer_MsgBox(DialogResult.Yes)
                                               f.cmdDefault.PerformClick()
                                               ' Each entry is tvSet followed by the status text:
                                               ' 60 and "default" after the reset, then 90 and the
                                               ' file name after the saved file is opened again.
                                               shown.Add(f.cbotv.Text.Trim & f.sbp_Filename.Text)
                                               UI.Answer_FileDialog(main.OpenFileDialog, fineFile)
                                               f.cmdOpen.PerformClick()
                                               shown.Add(f.cbotv.Text.Trim & f.sbp_Filename.Text)
                                               f.Close()
                                           End Sub)
                   main.MnuProcedures_new.PerformClick()
                   Global.TELTEFEN.My.MyProject.Forms.K_PROC = Nothing
                   ' A product made now is expected to take tvSet 90 from the procedure file left
                   ' open. taken is therefore read before ProcFile is emptied and read again.
                   ProductFilesTests.New_Product("Fine.K20")
                   Dim taken As Single = Kproc(fs).tvSet
                   ProcFile = ""
                   ProcFile_Read("")
                   Assert.Equal({"60  default  ", "90 PROC_fine.dat "}, shown)
                   ' The exact byte length of the saved procedure file is checked.
                   Assert.Equal(11264, New FileInfo(fineFile).Length)
                   Assert.Equal(90, taken)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_TELTEFEN6_procedure_file_is_imported_and_saved_as_a_procedure_file()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   ' FUNCTDEF.USR as K_FILE_6 reads it: a 100-byte header and ten 200-byte procedures (50 shorts, name, info, parameter, tested by)
                   Dim w As New BinaryWriter(File.Create(myPath & "FUNCTDEF.USR"))
                   ' In each procedure all 50 shorts are zero except index 6. Procedure p = 1 gets
                   ' the name "Indices", so it is expected as the second item of cboProc.
                   w.Write(New Byte(99) {})
                   For p As Integer = 0 To 9
                       For k As Integer = 0 To 49
                           w.Write(CShort(If(k = 6, 70, 0)))                ' tvSet
                       Next
                       w.Write(Text.Encoding.ASCII.GetBytes(If(p = 1, "Indices", "").PadRight(80) & "Lab 6".PadRight(20)))
                   Next
                   w.Close()
                   Dim names As New List(Of String), tv As String = "", status As String = "", noIgnition As String = ""
                   UI.WhenShown(Of K_PROC)(Sub(f)
                                               ' Default is answered Yes first. Import then raises
                                               ' two boxes, answered Yes and then OK, and a save
                                               ' dialog that names the converted file. Last_MsgBox
                                               ' therefore ends as the text of the OK box, the
                                               ' import notice.
                                               UI.Answer_MsgBox(DialogResult.Yes)
                                               f.cmdDefault.PerformClick()                 ' energies of 2 kJ and more: other limits
                                               UI.Answer_MsgBox(DialogResult.Yes, DialogResult.OK)
                                               UI.Answer_FileDialog(main.SaveFileDialog, myPath.TrimEnd("\"c) & "/proc_functdef.dat")
                                               f.MnuImport.PerformClick()
                                               names.AddRange(f.cboProc.Items.Cast(Of String))
                                               tv = f.cbotv.Text.Trim
                                               noIgnition = f.cboNI_Pex.Text.Trim & "/" & f.cboNI_Pm.Text.Trim
                                               status = f.sbp_Filename.Text
                                               f.Close()
                                           End Sub)
                   main.MnuProcedures_new.PerformClick()
                   Global.TELTEFEN.My.MyProject.Forms.K_PROC = Nothing
                   ProcFile = ""
                   ProcFile_Read("")
                   Assert.Equal("FUNCTDEF.USR importet  ...   ", UI.Last_MsgBox)
                   Assert.Equal("Indices", names(1))
                   Assert.Equal("70", tv)
                   Assert.Equal("0.1/0.1", noIgnition)                           ' the imported energy 0, below 100 J
                   Assert.Equal(" proc_functdef.dat ", status)
                   Assert.True(File.Exists(myPath & "proc_functdef.dat"))
               End Sub)
    End Sub
End Class
