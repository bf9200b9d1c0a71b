Public Class ToolsTests

    <Fact>
    Public Sub Extrapolate_gives_Pmax_and_Kmax_at_the_target_energy_and_checks_the_order_of_energies()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim pmax As String = "", kmax As String = ""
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
                                                f.Txt_IEH.Text = "20000"
                                                UI.Answer_MsgBox(DialogResult.OK)
                                                f.cmdCalculate.PerformClick()
                                                f.Close()
                                            End Sub)
                   main.MnuExtrapol.PerformClick()
                   Global.TELTEFEN.My.MyProject.Forms.E_ESTIM = Nothing    ' disposed here, not by the finalizer after the run
                   Assert.Equal((10.0).ToString("##0.0"), pmax)
                   Assert.Equal("200", kmax)
                   Assert.Contains("IE maximum, measured  >  extrapolated to  IE", UI.Last_MsgBox)
               End Sub)
    End Sub

    <Fact>
    Public Sub Calculator_gives_Pmax_at_a_temperature_and_refuses_one_above_300_C()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim result As String = "", refused As String = "", cleared As String = ""
                   UI.WhenShown(Of K_CCTR)(Sub(f)
                                               f._Txt_3.Text = "10"
                                               f._Txt_4.Text = "100"
                                               f.cmdCalculate.PerformClick()
                                               result = f.Result.Text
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
                                               f.Pxe.Text = "0.1"
                                               f.PiTxt.Text = "1"
                                               f.PzTxt.Text = "21"
                                               f.LAir1.Text = "20.8"
                                               f.LAir2.Text = "20.8"
                                               f.LO2.Text = "10"
                                               f.Lgas.Text = "0"
                                               f.cmdCalculate.PerformClick()
                                               fills = f.Px_1.Text & " " & f.Px_2.Text & " " & f.Px_3.Text
                                               f.Lgas.Text = "60"
                                               f.cmdCalculate.PerformClick()
                                               reduced = f.LO2.Text
                                               note = f.lbNote.Text
                                               f.Pxe.Text = "2"
                                               f.cmdCalculate.PerformClick()
                                               refused = f.lbNote.Text
                                               f.Close()
                                           End Sub)
                   main.MnuPP_2.PerformClick()
                   Global.TELTEFEN.My.MyProject.Forms.K_PART = Nothing    ' disposed here, not by the finalizer after the run
                   Assert.Equal(String.Join(" ", {0.1, 0.619, 1.0}.Select(Function(v) v.ToString("#0.000"))), fills)
                   Assert.Equal(8.32, CDbl(reduced), 3)
                   Assert.Equal("oxygen concentration reduced !", note)
                   Assert.Equal("0 <= Pe <= 1 bar (abs.)", refused)
               End Sub)
    End Sub
End Class
