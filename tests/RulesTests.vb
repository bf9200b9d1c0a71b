''' <summary>The rules the evaluation rests on (K_CALC), on tests given to a new product in memory.</summary>
Public Class RulesTests

    ''' <summary>A new product; the rules then get tests written into Ktests, and the file is read back afterwards.</summary>
    Private Shared Sub With_Tests(ByVal name As String, ByVal count As Integer, ByVal check As Action)
        ' Kequipm.Vessel is saved before the Try, so the Finally restores it even when check
        ' fails; the first test below changes it between evaluations.
        Device.Main_Window()
        ProductFilesTests.New_Product(name)
        Dim vessel As Short = Kequipm.Vessel
        Try
            ' Only tests 1 to count are filled, and TestCnt is set to count so that the evaluation
            ' sees exactly these. Each one is given procedure fs, is marked valid and for
            ' calculation, and gets tz 50 and tvSet 60.
            Kglobal.TestCnt = count
            For i As Integer = 1 To count
                Ktests(i).Proc_No = fs : Ktests(i).valid = True : Ktests(i).Calculation = True
                Ktests(i).tz = 50 : Ktests(i).tvSet = 60
            Next
            check()
        Finally
            Kequipm.Vessel = vessel
            K7_File_Read(DefPath & DefFile)
        End Try
    End Sub

    <Fact>
    Public Sub Pm_is_corrected_for_the_igniter_in_the_20_l_sphere_and_for_the_initial_pressure_in_the_1_m3_vessel()
        UI.Run(Sub()
                   Dim pm As New List(Of Single)
                   With_Tests("Pm.K20", 1, Sub()
                                               Ktests(1).IgnSource = 1 : Ktests(1).IE = 10000 : Ktests(1).Pu = 1013 : Ktests(1).Tu = 20
                                               ' Each pair is a vessel and a Pex, with both
                                               ' channels set alike: vessel 0 at 3.55, vessel 0 at
                                               ' 8, then vessel 1 at 8. For the first pair the
                                               ' expected Pm is 5.5 × 1.95 / 3.9 = 2.75.
                                               For Each vessel_pex As Single() In {New Single() {0, 3.55}, New Single() {0, 8}, New Single() {1, 8}}
                                                   Kequipm.Vessel = CShort(vessel_pex(0))
                                                   Ktests(1).C1_Pex = vessel_pex(1) : Ktests(1).C2_Pex = vessel_pex(1)
                                                   Curve_Evaluation(1)
                                                   pm.Add(Ktests(1).Pm)
                                               Next
                                           End Sub)
                   ' below 5.5 bar the 10 kJ igniter's 1.6 bar come off, scaled so that 5.5 stays 5.5
                   Assert.Equal(5.5 * (3.55 - 1.6) / (5.5 - 1.6), pm(0), 4)
                   ' Vessel 0 at 8 lies above 5.5, and the expected value is 0.775 × 8^1.15, about
                   ' 8.47.
                   Assert.Equal(0.775 * 8 ^ 1.15, pm(1), 4)
                   ' 257.84 / 293 is 0.88, so the expected Pm for vessel 1 works out to 8 / 1.0 =
                   ' 8.
                   Assert.Equal(8 / (0.12 + 257.84 / 293), pm(2), 4)
               End Sub)
    End Sub

    <Fact>
    Public Sub LEL_is_the_highest_concentration_that_did_not_ignite_below_the_lowest_that_did()
        UI.Run(Sub()
                   Dim lel As Single
                   With_Tests("LEL.K20", 4, Sub()
                                                ' No Pex in these rows reaches Pex_NI of 2, so only
                                                ' Pm against Pm_NI of 0.4 can mark an ignition. Of
                                                ' the four rows, only 250 g/m3 has a Pm of 0.4 or
                                                ' more.
                                                Kproc(fs).show_LEL = True
                                                Kproc(fs).Pex_NI = 2 : Kproc(fs).Pm_NI = 0.4
                                                Dim conc_pex_pm As Single()() = {New Single() {60, 0.2, 0.1}, New Single() {125, 0.5, 0.3}, New Single() {250, 0.6, 0.5}, New Single() {500, 0.3, 0.2}}
                                                For i As Integer = 1 To 4
                                                    Ktests(i).Conc = conc_pex_pm(i - 1)(0) : Ktests(i).Pex = conc_pex_pm(i - 1)(1) : Ktests(i).Pm = conc_pex_pm(i - 1)(2)
                                                Next
                                                Procedure_Evaluation()
                                                ' LEL is captured inside the callback, before
                                                ' With_Tests reads the product file back.
                                                lel = Kproc(fs).LEL
                                            End Sub)
                   ' 250 g/m3 ignited by Pm (0.5 >= 0.4); 500 did not, but lies above it
                   Assert.Equal(125, lel)
               End Sub)
    End Sub

    <Fact>
    Public Sub Failure_flags_mark_channels_apart_only_when_both_are_combined_and_an_effective_delay_off_the_set_one()
        UI.Run(Sub()
                   Dim flags As New List(Of Integer)
                   With_Tests("Flags.K20", 1, Sub()
                                                  With Ktests(1)
                                                      .C1_Pex = 7.0 : .C2_Pex = 7.5 : .C1_Pm = 7.0 : .C2_Pm = 7.1
                                                      .C1_dPdt = 250 : .C2_dPdt = 300 : .dPdt = 275
                                                      .Pd = 0.6 : .td = 40 : .tvEff = 75
                                                      ' Each mode appends six bits, so flags ends with
                                                      ' twelve values: the first six for Evaluation 0 and
                                                      ' the last six for Evaluation 1.
                                                      For Each mode As Short In {0, 1}
                                                          .Evaluation = mode
                                                          Failure_Evaluation(1)
                                                          flags.AddRange({.PexFlag And 1, .PmFlag And 1, .dPdtFlag And 1, .PdFlag And 1, .tdFlag And 1, .tvEffFlag And 1})
                                                      Next
                                                  End With
                                              End Sub)
                   ' With Evaluation 0, the channel spreads of Pex (7.0 against 7.5) and dPdt (250
                   ' against 300) are flagged, but that of Pm (7.0 against 7.1) is not; with
                   ' Evaluation 1 none of them is. tvEff of 75 against the tvSet of 60 is flagged
                   ' in both modes.
                   Assert.Equal({1, 0, 1, 0, 0, 1, 0, 0, 0, 0, 0, 1}, flags)
               End Sub)
    End Sub
End Class
