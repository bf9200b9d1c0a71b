''' <summary>
''' Derives result values for test records in the shared Ktests array, checks them for consistency,
''' computes chart axis ranges, and condenses all tests of procedure fs into the Kproc(fs) summary.
''' Curve_Evaluation turns the two channels' raw readings (C1_*, C2_*) into corrected per-channel
''' and combined values according to the test's Evaluation mode. Failure_Evaluation and
''' Procedure_Evaluation read those written values (C1_Pm, C2_Pm, dPdt, Pm, t1, Pex), so
''' Curve_Evaluation must run on a test before them. Kequipm.Vessel switches every sub between two
''' conversion and selection rules. Each sub uses On Error Resume Next, so a failing statement is
''' skipped and execution continues with the next one.
''' </summary>
Module K_CALC

    Public Sub Curve_Evaluation(ByVal ii As Integer)
        On Error Resume Next

        Dim dPdt1, dPdt2, dPdtx, Pexx, Pmx, PIMax, resd2 As Single
        Dim x1, y1, x2, y2 As Single
        Dim Pft, tp1, tp2, Tv1, Tm1 As Single
        Dim C1, C2 As Short
        Dim t13, t22, t23, Pok1, Pok2, PIx, PIx2 As Single



        ' Upper bound for the three derived times t13, t23 and t22; for example, a Resolution of
        ' 1000 limits them to 500.
        resd2 = Ktests(ii).Resolution / 2

        ' PIMax is an offset subtracted in the low-value correction below, and it depends on
        ' IgnSource. For example, source 1 with IE = 10000 gives 1.6, source 4 with IE = 2500
        ' gives 0.16, and any other source gives 0.
        If Ktests(ii).IgnSource = 1 Then
            PIMax = 1.6 * Ktests(ii).IE / 10000
        ElseIf Ktests(ii).IgnSource = 4 Then
            PIMax = 0.16 * Ktests(ii).IE / 2500
        Else
            PIMax = 0
        End If

        Dim Pu As Single = Ktests(ii).Pu
        Dim Tu As Single = Ktests(ii).Tu

        ' When this block is skipped (tz <= 0 and tvSet <> 0), all locals keep their default 0, so
        ' modes 0–2 write zeros into tp, Pm, dPdt, wpx, wpy, t2 and t1 below.
        If Ktests(ii).tz > 0 Or Ktests(ii).tvSet = 0 Then

            PIx = Ktests(ii).C1_Pex
            ' With Vessel = 0 the value is corrected piecewise. The two branches meet at 5.5,
            ' since 0.775 * 5.5^1.15 is about 5.5. With PIMax = 1.6, a reading of 3 becomes 5.5 *
            ' 1.4 / 3.9 ≈ 1.97. Otherwise the reading is scaled by 1013 / Pu and by a temperature
            ' factor; at Pu = 1013 and Tu = 20 that factor is 0.12 + 257.84 / 293 ≈ 1.0, so the
            ' value is unchanged.
            If Kequipm.Vessel = 0 Then
                If PIx < 5.5 Then
                    Pok1 = 5.5 * (PIx - PIMax) / (5.5 - PIMax)
                Else
                    Pok1 = 0.775 * PIx ^ 1.15
                End If
            Else
                Pok1 = PIx * 1013 / (Pu * (0.12 + 257.84 / (273 + Tu)))
            End If
            ' The PIMax offset can push low readings below zero, so the value is clamped at 0.
            If Pok1 < 0 Then Pok1 = 0

            ' A corrected value under 0.1 marks the channel as having no result (C1 = 0), which
            ' zeroes its point and slope below. Otherwise the candidate with the larger slope is
            ' chosen, and a tie goes to candidate b.
            If Pok1 < 0.1 Then
                C1 = 0
            Else
                If Ktests(ii).C1_dPdta > Ktests(ii).C1_dPdtb Then
                    dPdt1 = Ktests(ii).C1_dPdta
                    C1 = 1
                Else
                    dPdt1 = Ktests(ii).C1_dPdtb
                    C1 = 2
                End If
                If (dPdt1 < 150 And Pexx > 1000) Then C1 = 2
            End If

            ' Loads the chosen candidate's point (wpx, wpy) and slope so that the later steps work
            ' on one consistent set.
            If C1 = 1 Then
                x1 = Ktests(ii).C1_wpxa
                y1 = Ktests(ii).C1_wpya
                dPdt1 = Ktests(ii).C1_dPdta
            ElseIf C1 = 2 Then
                x1 = Ktests(ii).C1_wpxb
                y1 = Ktests(ii).C1_wpyb
                dPdt1 = Ktests(ii).C1_dPdtb
            Else
                x1 = 0
                y1 = 0
                dPdt1 = 0
            End If

            t13 = 0
            ' Extends a line through point (x1, y1) with slope dPdt1 per 1000 time units back to
            ' zero and measures that time from tz. For example, x1 = 60, tz = 20, y1 = 2 and dPdt1
            ' = 100 give 60 − 20 − 20 = 20. The result is clamped to 0..resd2, and it is only
            ' computed for slopes above 1.
            If dPdt1 > 1 And C1 > 0 Then
                t13 = x1 - Ktests(ii).tz - 1000 * y1 / dPdt1
                If t13 > resd2 Then t13 = resd2
                If t13 < 0 Then t13 = 0
            End If

            ' The slope is rescaled by 1013 / Pu only after t13 is computed, so t13 always uses
            ' the unscaled slope.
            If Kequipm.Vessel <> 0 Then
                If dPdt1 > 0 Then
                    dPdt1 = dPdt1 * 1013 / Pu
                End If
            End If

            ' Per-channel results are stored here; Failure_Evaluation later compares C1_Pm with
            ' C2_Pm.
            Ktests(ii).C1_dPdt = dPdt1
            Ktests(ii).C1_Pm = Pok1
            Ktests(ii).C1_t2 = t13

            ' Channel 2 goes through the same correction, candidate choice, t23 calculation and
            ' rescaling as channel 1.
            PIx2 = Ktests(ii).C2_Pex
            If Kequipm.Vessel = 0 Then
                If PIx2 < 5.5 Then
                    Pok2 = 5.5 * (PIx2 - PIMax) / (5.5 - PIMax)
                Else
                    Pok2 = 0.775 * PIx2 ^ 1.15
                End If
            Else
                Pok2 = PIx2 * 1013 / (Pu * (0.12 + 257.84 / (273 + Tu)))
            End If
            If Pok2 < 0 Then Pok2 = 0

            If Pok2 < 0.1 Then
                C2 = 0
            Else
                If Ktests(ii).C2_dPdta > Ktests(ii).C2_dPdtb Then
                    dPdt2 = Ktests(ii).C2_dPdta
                    C2 = 1
                Else
                    dPdt2 = Ktests(ii).C2_dPdtb
                    C2 = 2
                End If
                If (dPdt2 < 150 And Pexx > 1000) Then C2 = 2
            End If

            If C2 = 1 Then
                x2 = Ktests(ii).C2_wpxa
                y2 = Ktests(ii).C2_wpya
                dPdt2 = Ktests(ii).C2_dPdta
            ElseIf C2 = 2 Then
                x2 = Ktests(ii).C2_wpxb
                y2 = Ktests(ii).C2_wpyb
                dPdt2 = Ktests(ii).C2_dPdtb
            Else
                x2 = 0
                y2 = 0
                dPdt2 = 0
            End If

            t23 = 0
            If dPdt2 > 1 And C2 > 0 Then
                t23 = x2 - Ktests(ii).tz - 1000 * y2 / dPdt2
                If t23 > resd2 Then t23 = resd2
                If t23 < 0 Then t23 = 0
            End If

            If Kequipm.Vessel <> 0 Then
                If dPdt2 > 0 Then
                    dPdt2 = dPdt2 * 1013 / Pu
                End If
            End If

            Ktests(ii).C2_dPdt = dPdt2
            Ktests(ii).C2_Pm = Pok2
            Ktests(ii).C2_t2 = t23

            ' Mode 0 uses the mean of the raw channel values. The peak time averages only channels
            ' whose tp lies after tz, and falls back to 0 if none does. For example, C1_tp = 50,
            ' C2_tp = 10 and tz = 20 give tp2 = 50 and tp1 = 30.
            If Ktests(ii).Evaluation = 0 Then
                Pft = (PIx + PIx2) / 2

                If Ktests(ii).C1_tp > Ktests(ii).tz And Ktests(ii).C2_tp > Ktests(ii).tz Then
                    tp2 = (Ktests(ii).C1_tp + Ktests(ii).C2_tp) / 2
                ElseIf Ktests(ii).C1_tp > Ktests(ii).tz Then
                    tp2 = Ktests(ii).C1_tp
                ElseIf Ktests(ii).C2_tp > Ktests(ii).tz Then
                    tp2 = Ktests(ii).C2_tp
                Else
                    tp2 = 0
                End If

                tp1 = tp2 - Ktests(ii).tz
            End If

            ' Modes 1 and 2 take one channel's tp without comparing it to tz; a negative tp1 is
            ' clamped to 0 further down.
            If Ktests(ii).Evaluation = 1 Then
                Pft = Ktests(ii).C1_Pex
                tp2 = Ktests(ii).C1_tp
                tp1 = tp2 - Ktests(ii).tz
            End If
            If Ktests(ii).Evaluation = 2 Then
                Pft = Ktests(ii).C2_Pex
                tp2 = Ktests(ii).C2_tp
                tp1 = tp2 - Ktests(ii).tz
            End If

            ' Pm is recomputed from Pft with the same correction rather than by averaging Pok1 and
            ' Pok2. Because the upper branch is nonlinear, the two approaches can give different
            ' results.
            If Kequipm.Vessel = 0 Then
                If Pft < 5.5 Then
                    Pmx = 5.5 * (Pft - PIMax) / (5.5 - PIMax)
                Else
                    Pmx = 0.775 * Pft ^ 1.15
                End If
            Else
                Pmx = Pft * 1013 / (Pu * (0.12 + 257.84 / (273 + Tu)))
            End If

            If Pmx < 0 Then Pmx = 0
            If tp1 < 0 Then tp1 = 0

            ' In mode 0, slope and point are combined only from values whose slope exceeds 1. When
            ' only one channel qualifies, its values are used; when neither does, channel 2's
            ' values are taken. With C1 = C2 = 0 this yields zeros.
            If Ktests(ii).Evaluation = 0 Then
                If C1 = C2 Then

                    If dPdt1 > 1 And dPdt2 > 1 Then
                        dPdtx = (dPdt1 + dPdt2) / 2
                        Tv1 = (x1 + x2) / 2
                        Tm1 = (y1 + y2) / 2
                    ElseIf dPdt1 > 1 Then
                        dPdtx = dPdt1
                        Tv1 = x1
                        Tm1 = y1
                    Else
                        dPdtx = dPdt2
                        Tv1 = x2
                        Tm1 = y2
                    End If

                ElseIf C1 = 1 And C2 = 2 Then

                    ' Channel 1 chose candidate a and channel 2 chose b. Channel 2's a-candidate
                    ' is paired instead, so both averaged values come from the same candidate.
                    If dPdt1 > 1 And Ktests(ii).C2_dPdta > 1 Then
                        dPdtx = (dPdt1 + Ktests(ii).C2_dPdta) / 2
                        Tv1 = (x1 + Ktests(ii).C2_wpxa) / 2
                        Tm1 = (y1 + Ktests(ii).C2_wpya) / 2
                    ElseIf dPdt1 > 1 Then
                        dPdtx = dPdt1
                        Tv1 = x1
                        Tm1 = y1
                    Else
                        dPdtx = Ktests(ii).C2_dPdta
                        Tv1 = Ktests(ii).C2_wpxa
                        Tm1 = Ktests(ii).C2_wpya
                    End If

                ElseIf C1 = 2 And C2 = 1 Then

                    ' Mirror case: channel 1 chose b, so channel 2's b-candidate is used for the
                    ' pairing.
                    If dPdt1 > 1 And Ktests(ii).C2_dPdtb > 1 Then
                        dPdtx = (dPdt1 + Ktests(ii).C2_dPdtb) / 2
                        Tv1 = (x1 + Ktests(ii).C2_wpxb) / 2
                        Tm1 = (y1 + Ktests(ii).C2_wpyb) / 2
                    ElseIf dPdt1 > 1 Then
                        dPdtx = dPdt1
                        Tv1 = x1
                        Tm1 = y1
                    Else
                        dPdtx = Ktests(ii).C2_dPdtb
                        Tv1 = Ktests(ii).C2_wpxb
                        Tm1 = Ktests(ii).C2_wpyb
                    End If

                ElseIf C2 = 0 Then

                    ' Only channel 1 produced a result, so its values are taken unchanged.
                    dPdtx = dPdt1
                    Tv1 = x1
                    Tm1 = y1

                ElseIf C1 = 0 Then

                    ' Only channel 2 produced a result, so its values are taken unchanged.
                    dPdtx = dPdt2
                    Tv1 = x2
                    Tm1 = y2

                Else
                    dPdtx = 0
                    Tv1 = 0
                    Tm1 = 0
                End If

            End If

            If Ktests(ii).Evaluation = 1 Then
                dPdtx = dPdt1
                Tv1 = x1
                Tm1 = y1
            End If
            If Ktests(ii).Evaluation = 2 Then
                dPdtx = dPdt2
                Tv1 = x2
                Tm1 = y2
            End If

            ' Applies the t13 formula and clamps to the combined slope and point, and only when
            ' the combined slope exceeds 1.
            t22 = 0
            If dPdtx > 1 Then
                t22 = Tv1 - Ktests(ii).tz - 1000 * Tm1 / dPdtx
                If t22 > resd2 Then t22 = resd2
                If t22 < 0 Then t22 = 0
            End If

        End If

        'Eigentliche Ausgabewerte
        If Ktests(ii).Evaluation < 3 Then
            ' In modes 0–2, Pex is rewritten just below directly from the channel values, so it is
            ' set even when the calculation block was skipped.
            Ktests(ii).tp = tp2
            Ktests(ii).Pex = Pft
            Ktests(ii).Pm = Pmx
            Ktests(ii).dPdt = dPdtx
            Ktests(ii).wpx = Tv1
            Ktests(ii).wpy = Tm1
            Ktests(ii).t2 = t22
            Ktests(ii).t1 = tp1
        End If

        ' In mode 0, tvEff is tz minus the averaged td; for example, tz = 60 and td = 40 give 20.
        ' With Vessel <> 0, tvEff is replaced by tvSet.
        If Ktests(ii).Evaluation = 0 Then
            Ktests(ii).Pex = (Ktests(ii).C1_Pex + Ktests(ii).C2_Pex) / 2
            Ktests(ii).Pd = (Ktests(ii).C1_Pd + Ktests(ii).C2_Pd) / 2
            Ktests(ii).td = (Ktests(ii).C1_td + Ktests(ii).C2_td) / 2
            Ktests(ii).tvEff = Ktests(ii).tz - Ktests(ii).td
            Ktests(ii).Pa = (Ktests(ii).C1_Pa + Ktests(ii).C2_Pa) / 2
            Ktests(ii).Pi = (Ktests(ii).C1_Pi + Ktests(ii).C2_Pi) / 2
            If Kequipm.Vessel <> 0 Then
                Ktests(ii).tvEff = Ktests(ii).tvSet
            End If
        End If
        ' Mode 1 copies channel 1's values and derives tvEff the same way as mode 0.
        If Ktests(ii).Evaluation = 1 Then
            Ktests(ii).Pex = Ktests(ii).C1_Pex
            Ktests(ii).Pd = Ktests(ii).C1_Pd
            Ktests(ii).td = Ktests(ii).C1_td
            Ktests(ii).tvEff = Ktests(ii).tz - Ktests(ii).td
            Ktests(ii).Pa = Ktests(ii).C1_Pa
            Ktests(ii).Pi = Ktests(ii).C1_Pi
            If Kequipm.Vessel <> 0 Then
                Ktests(ii).tvEff = Ktests(ii).tvSet
            End If
        End If
        ' Mode 2 copies channel 2's values and derives tvEff the same way as mode 0.
        If Ktests(ii).Evaluation = 2 Then
            Ktests(ii).Pex = Ktests(ii).C2_Pex
            Ktests(ii).Pd = Ktests(ii).C2_Pd
            Ktests(ii).td = Ktests(ii).C2_td
            Ktests(ii).tvEff = Ktests(ii).tz - Ktests(ii).td
            Ktests(ii).Pa = Ktests(ii).C2_Pa
            Ktests(ii).Pi = Ktests(ii).C2_Pi
            If Kequipm.Vessel <> 0 Then
                Ktests(ii).tvEff = Ktests(ii).tvSet
            End If
        End If
    End Sub


    ''' <summary>
    ''' Clears bit 0 of each flag with And &amp;HFE, which leaves the other bits intact. It then
    ''' sets bit 0 again for each check that fails, so earlier results do not linger.
    ''' </summary>
    Public Sub Failure_Evaluation(ByVal ii As Integer)
        On Error Resume Next

        Ktests(ii).tvEffFlag = Ktests(ii).tvEffFlag And &HFE
        Ktests(ii).dPdtFlag = Ktests(ii).dPdtFlag And &HFE
        Ktests(ii).PexFlag = Ktests(ii).PexFlag And &HFE
        Ktests(ii).PmFlag = Ktests(ii).PmFlag And &HFE
        Ktests(ii).PdFlag = Ktests(ii).PdFlag And &HFE
        Ktests(ii).tdFlag = Ktests(ii).tdFlag And &HFE
        Ktests(ii).t1Flag = Ktests(ii).t1Flag And &HFE
        Ktests(ii).t2Flag = Ktests(ii).t2Flag And &HFE
        Ktests(ii).PiFlag = Ktests(ii).PiFlag And &HFE

        ' Channel agreement is checked only in mode 0, using an absolute difference above 0.3 for
        ' Pex, Pm and Pi.
        If Ktests(ii).Evaluation = 0 Then
            If System.Math.Abs(Ktests(ii).C1_Pex - Ktests(ii).C2_Pex) > 0.3 Then
                Ktests(ii).PexFlag = Ktests(ii).PexFlag Or 1
            End If
            If System.Math.Abs(Ktests(ii).C1_Pm - Ktests(ii).C2_Pm) > 0.3 Then
                Ktests(ii).PmFlag = Ktests(ii).PmFlag Or 1
            End If

            ' The tolerance is 10% of the combined slope, with a floor of 10. For example, a dPdt
            ' of 300 allows 30, while 50 would allow only 5 and is raised to 10.
            Dim tolerance As Double = Ktests(ii).dPdt / 10
            If tolerance < 10 Then tolerance = 10
            If System.Math.Abs(Ktests(ii).C1_dPdt - Ktests(ii).C2_dPdt) > tolerance Then
                Ktests(ii).dPdtFlag = Ktests(ii).dPdtFlag Or 1
            End If

            If System.Math.Abs(Ktests(ii).C1_Pi - Ktests(ii).C2_Pi) > 0.3 Then
                Ktests(ii).PiFlag = Ktests(ii).PiFlag Or 1
            End If
        End If

        ' The Pd range 0.55–0.7 and the td range 30–50 are enforced only when tvSet > 0.
        If (Ktests(ii).Pd < 0.55) Or (Ktests(ii).Pd > 0.7) Then
            If Ktests(ii).tvSet > 0 Then
                Ktests(ii).PdFlag = Ktests(ii).PdFlag Or 1
            End If
        End If

        If (Ktests(ii).td < 30) Or (Ktests(ii).td > 50) Then
            If Ktests(ii).tvSet > 0 Then
                Ktests(ii).tdFlag = Ktests(ii).tdFlag Or 1
            End If
        End If


        ' Applies to every test; with Vessel <> 0 in modes 0–2, tvEff already equals tvSet, so
        ' this flag stays clear.
        If System.Math.Abs(Ktests(ii).tvEff - Ktests(ii).tvSet) > 10 Then
            Ktests(ii).tvEffFlag = Ktests(ii).tvEffFlag Or 1
        End If

    End Sub

    ''' <summary>
    ''' Fills the module-level ymax, ymin, xmax and xmin, then stores a full range (O_*) and a
    ''' zoomed range (P_*) for test ni.
    ''' </summary>
    Public Sub Scaling(ByVal ni As Integer)
        On Error Resume Next

        Dim j As Integer
        Dim n1, n2 As Single

        'highest pressure
        If Ktests(ni).C1_Pex > Ktests(ni).C2_Pex Then
            n2 = Ktests(ni).C1_Pex
        Else
            n2 = Ktests(ni).C2_Pex
        End If
        ' When both peak values are 0, samples 1–499 of both arrays are scanned, divided by 100.
        ' Because n2 starts at 0, the result is never negative.
        If n2 = 0 Then
            For j = 1 To 499
                If n2 < Ktests(ni).pressure_1(j) / 100 Then n2 = Ktests(ni).pressure_1(j) / 100
                If n2 < Ktests(ni).pressure_2(j) / 100 Then n2 = Ktests(ni).pressure_2(j) / 100
            Next
        End If
        ' Each later If overrides the earlier one, so the smallest step above n2 wins. For
        ' example, n2 = 7 gives 10, and n2 = 16 keeps 20.
        ymax = 20
        If n2 < 14.5 Then ymax = 15
        If n2 < 9.5 Then ymax = 10
        If n2 < 4.5 Then ymax = 5

        'lowest pressure
        If Ktests(ni).C1_Pa < Ktests(ni).C2_Pa Then
            n1 = Ktests(ni).C1_Pa
        Else
            n1 = Ktests(ni).C2_Pa
        End If
        ' The minimum scan starts from 0, so n1 is never positive.
        If n1 = 0 Then
            For j = 1 To 499
                If n1 > Ktests(ni).pressure_1(j) / 100 Then n1 = Ktests(ni).pressure_1(j) / 100
                If n1 > Ktests(ni).pressure_2(j) / 100 Then n1 = Ktests(ni).pressure_2(j) / 100
            Next
        End If
        ' The same stepping applies downward with an extra −1 step. For example, n1 = −3 gives −5,
        ' and n1 = −0.5 gives −1.
        ymin = -20
        If n1 > -14.5 Then ymin = -15
        If n1 > -9.5 Then ymin = -10
        If n1 > -4.5 Then ymin = -5
        If n1 > -0.9 Then ymin = -1

        'highest time
        Dim n3 As Single
        If Ktests(ni).C1_tp > Ktests(ni).C2_tp Then
            n3 = Ktests(ni).C1_tp
        Else
            n3 = Ktests(ni).C2_tp
        End If
        ' Without a peak time, or with tz = 0, the zoomed x range extends to half the resolution.
        If n3 = 0 Or Ktests(ni).tz = 0 Then n3 = Ktests(ni).Resolution / 2

        xmax = Ktests(ni).Resolution / 2
        xmin = 0

        Ktests(ni).O_Ymax = ymax
        Ktests(ni).O_Xmax = xmax
        Ktests(ni).O_Ymin = ymin
        Ktests(ni).O_Xmin = xmin

        ' For example, with tz = 20, n2 = 8, n3 = 60 and Resolution = 1000, the results are P_Xmin
        ' = 19, P_Ymax = 8.56 (within ymax = 10) and P_Xmax = 63.
        Ktests(ni).P_Xmin = 0.95 * Ktests(ni).tz
        If Ktests(ni).P_Xmin < xmin Then Ktests(ni).P_Xmin = xmin
        Ktests(ni).P_Ymin = -0.15
        Ktests(ni).P_Ymax = 1.07 * n2
        If Ktests(ni).P_Ymax < 0.15 Then Ktests(ni).P_Ymax = 0.15
        If Ktests(ni).P_Ymax > ymax Then Ktests(ni).P_Ymax = ymax
        Ktests(ni).P_Xmax = 1.05 * n3
        If Ktests(ni).P_Xmax > xmax Then Ktests(ni).P_Xmax = xmax
    End Sub

    ''' <summary>
    ''' For procedure fs, this finds each series' (1–10) maximum Pm and dPdt and minimum positive t1
    ''' among valid tests marked for calculation. It averages these extremes across series and then
    ''' derives the LEL and LOC limits and the tolerances.
    ''' </summary>
    Public Sub Procedure_Evaluation()
        On Error Resume Next

        Dim ii, j, sn9, sn_ As Short
        Dim C0, C1, C2, C3, C4, C5, C6, C7 As Single
        Dim o1, o_ As Single
        Dim Max1, Max2, tps As Double
        Dim PIy, Pmy, tps1, tpsmax As Single

        ' Resets the three recorded-series slots and the shared concentration averages before
        ' accumulating.
        For ii = 1 To 3
            sn_P(ii) = 0 : sn_dP(ii) = 0
        Next ii
        dPdtX = 0 : PexX = 0 : t1X = 0 : sn_ = 0 : o_ = 0 : sn9 = 0 : o1 = 0

        ' Masking with &H3 clears bit 2 (value 4) from the previous run; this loop sets that bit
        ' again on the extreme tests.
        For ii = 1 To Kglobal.TestCnt
            Ktests(ii).PmFlag = Ktests(ii).PmFlag And &H3
            Ktests(ii).dPdtFlag = Ktests(ii).dPdtFlag And &H3
            Ktests(ii).t1Flag = Ktests(ii).t1Flag And &H3
        Next ii


        ' With no tests, only the resets above take effect and Kproc(fs) keeps its previous
        ' values.
        If Kglobal.TestCnt = 0 Then Exit Sub

        For j = 1 To 10

            ' The value 32000 is a start value above the t1 values considered; only t1 > 0 can
            ' replace it.
            Pmy = 0 : PIy = 0 : tps1 = 32000

            For ii = 1 To Kglobal.TestCnt
                If (Ktests(ii).SerieNo = j) And (Ktests(ii).Proc_No = fs) Then
                    If Ktests(ii).valid And Ktests(ii).Calculation Then
                        If Ktests(ii).Pm > Pmy Then Pmy = Ktests(ii).Pm
                        If Ktests(ii).dPdt > PIy Then PIy = Ktests(ii).dPdt
                        If (Ktests(ii).t1 > 0) And (Ktests(ii).t1 < tps1) Then tps1 = Ktests(ii).t1
                    End If
                End If
            Next ii

            ' Every test that equals its series' extreme is counted, so ties add more than once.
            ' For example, two tests both at Pm 8 add 16 to the sum and 2 to C3.
            For ii = 1 To Kglobal.TestCnt
                If (Ktests(ii).SerieNo = j) And (Ktests(ii).Proc_No = fs) Then
                    If Ktests(ii).valid And Ktests(ii).Calculation Then

                        If Ktests(ii).Pm = Pmy Then
                            If Pmy > 0 Then
                                Max1 = Max1 + Pmy
                                PexX = PexX + Ktests(ii).Conc
                                C3 = C3 + 1
                                Ktests(ii).PmFlag = Ktests(ii).PmFlag Or 4

                                ' Records the first three series with a positive maximum. The
                                ' check o1 <> j stops a tie within one series from filling a
                                ' second slot.
                                If sn9 < 3 Then
                                    If o1 <> j Then
                                        o1 = j : sn9 = sn9 + 1 : sn_P(sn9) = j
                                        max_P(sn9) = Pmy
                                    End If
                                End If

                            End If
                        End If

                        If Ktests(ii).dPdt = PIy Then
                            If PIy > 0 Then
                                Max2 = Max2 + PIy
                                dPdtX = dPdtX + Ktests(ii).Conc
                                C4 = C4 + 1
                                Ktests(ii).dPdtFlag = Ktests(ii).dPdtFlag Or 4

                                If sn_ < 3 Then
                                    If o_ <> j Then
                                        o_ = j : sn_ = sn_ + 1 : sn_dP(sn_) = j
                                        max_dP(sn_) = PIy
                                    End If
                                End If

                            End If
                        End If

                        If Ktests(ii).t1 = tps1 Then
                            If tps1 > 0 Then
                                C5 = C5 + 1
                                tps = tps + tps1
                                t1X = t1X + Ktests(ii).Conc
                                Ktests(ii).t1Flag = Ktests(ii).t1Flag Or 4
                            End If
                        End If

                    End If
                End If
            Next ii

        Next j '1-10

        ' Each sum is divided by its count. For example, series maxima of 8 and 9 average to 8.5,
        ' and PexX becomes the mean Conc of the contributing tests.
        If C3 > 0 Then
            Max1 = Max1 / C3
            PexX = PexX / C3
        Else
            Max1 = 0
        End If
        If C4 > 0 Then
            Max2 = Max2 / C4
            dPdtX = dPdtX / C4
        Else
            Max2 = 0
        End If
        If C5 > 0 Then
            tps = tps / C5
            t1X = t1X / C5
        Else
            tps = 0
        End If


        'Record procedure parameters
        Kproc(fs).dPdt = Max2
        Kproc(fs).Pmax = Max1
        Kproc(fs).t1min = tps
        ' With Vessel = 0, Kmax scales the averaged slope by 0.27144; for example, 400 gives about
        ' 108.6. Otherwise the averaged slope is used as is.
        If Kequipm.Vessel = 0 Then
            Kproc(fs).Kmax = 0.27144 * Max2
        Else
            Kproc(fs).Kmax = Max2
        End If

        For ii = 1 To Kglobal.TestCnt
            If Ktests(ii).valid And Ktests(ii).Calculation And (Ktests(ii).Proc_No = fs) Then
                If Ktests(ii).Pex > 0 Then
                    Max1 = Max1 + Ktests(ii).Pex : C0 = C0 + 1
                End If
                If Ktests(ii).Pd > 0 Then
                    C1 = C1 + 1 : Max2 = Max2 + Ktests(ii).Pd
                End If
                If Ktests(ii).td > 0 Then
                    C7 = C7 + Ktests(ii).td : C2 = C2 + 1
                End If
                If Ktests(ii).tvEff > 0 Then
                    C3 = C3 + Ktests(ii).tvEff : C4 = C4 + 1
                End If
                If Ktests(ii).t2 > 0 Then
                    C5 = C5 + Ktests(ii).t2 : C6 = C6 + 1
                End If
            End If
        Next ii

        'LEL and LOC
        If Kproc(fs).show_LEL Or Kproc(fs).show_Pmax Then

            ' PIy becomes the lowest Conc of any test that reached either threshold, starting from
            ' 5000. Pmy becomes the highest Conc of a test below both thresholds that lies under
            ' PIy. For example, reaching tests at 30 and 40, with non-reaching tests at 20, 25 and
            ' 50, give an LEL of 25. If no such test exists, the LEL is 0.
            PIy = 5000
            Pmy = 0
            If Kequipm.Vessel = 0 Then
                For ii = 1 To Kglobal.TestCnt
                    If Ktests(ii).valid And Ktests(ii).Calculation And (Ktests(ii).Proc_No = fs) Then
                        If Ktests(ii).Pex >= Kproc(fs).Pex_NI Or Ktests(ii).Pm >= Kproc(fs).Pm_NI Then
                            If PIy > Ktests(ii).Conc Then PIy = Ktests(ii).Conc
                        End If
                    End If
                Next ii
                For ii = 1 To Kglobal.TestCnt
                    If Ktests(ii).valid And Ktests(ii).Calculation And (Ktests(ii).Proc_No = fs) Then
                        If Ktests(ii).Pex < Kproc(fs).Pex_NI And Ktests(ii).Pm < Kproc(fs).Pm_NI And Ktests(ii).Conc < PIy Then
                            If Pmy < Ktests(ii).Conc Then Pmy = Ktests(ii).Conc
                        End If
                    End If
                Next ii
            Else
                ' With Vessel <> 0, only the Pex threshold decides whether a test reached it.
                For ii = 1 To Kglobal.TestCnt
                    If Ktests(ii).valid And Ktests(ii).Calculation And (Ktests(ii).Proc_No = fs) Then
                        If Ktests(ii).Pex >= Kproc(fs).Pex_NI Then
                            If PIy > Ktests(ii).Conc Then PIy = Ktests(ii).Conc
                        End If
                    End If
                Next ii
                For ii = 1 To Kglobal.TestCnt
                    If Ktests(ii).valid And Ktests(ii).Calculation And (Ktests(ii).Proc_No = fs) Then
                        If Ktests(ii).Pex < Kproc(fs).Pex_NI And Ktests(ii).Conc < PIy Then
                            If Pmy < Ktests(ii).Conc Then Pmy = Ktests(ii).Conc
                        End If
                    End If
                Next ii
            End If

            Kproc(fs).LEL = Pmy

        End If

        ' Same bracketing as for the LEL, applied to XPar starting from 100. LOC is the highest
        ' XPar below the lowest XPar of a reaching test.
        If Kproc(fs).show_LOC Then
            tps = 100
            tpsmax = 0
            If Kequipm.Vessel = 0 Then
                For ii = 1 To Kglobal.TestCnt
                    If Ktests(ii).valid And Ktests(ii).Calculation And (Ktests(ii).Proc_No = fs) Then
                        If Ktests(ii).Pex >= Kproc(fs).Pex_NI Or Ktests(ii).Pm >= Kproc(fs).Pm_NI Then
                            If tps > Ktests(ii).XPar Then tps = Ktests(ii).XPar
                        End If
                    End If
                Next ii
                For ii = 1 To Kglobal.TestCnt
                    If Ktests(ii).valid And Ktests(ii).Calculation And (Ktests(ii).Proc_No = fs) Then
                        If Ktests(ii).Pex < Kproc(fs).Pex_NI And Ktests(ii).Pm < Kproc(fs).Pm_NI Then
                            If Ktests(ii).XPar < tps Then
                                If tpsmax < Ktests(ii).XPar Then tpsmax = Ktests(ii).XPar
                            End If
                        End If
                    End If
                Next ii
            Else
                ' With Vessel <> 0, the LOC bracketing also uses only the Pex threshold.
                For ii = 1 To Kglobal.TestCnt
                    If Ktests(ii).valid And Ktests(ii).Calculation And (Ktests(ii).Proc_No = fs) Then
                        If Ktests(ii).Pex >= Kproc(fs).Pex_NI Then
                            If tps > Ktests(ii).XPar Then tps = Ktests(ii).XPar
                        End If
                    End If
                Next ii
                For ii = 1 To Kglobal.TestCnt
                    If Ktests(ii).valid And Ktests(ii).Calculation And (Ktests(ii).Proc_No = fs) Then
                        If Ktests(ii).Pex < Kproc(fs).Pex_NI Then
                            If Ktests(ii).XPar < tps Then
                                If tpsmax < Ktests(ii).XPar Then tpsmax = Ktests(ii).XPar
                            End If
                        End If
                    End If
                Next ii
            End If

            Kproc(fs).LOC = tpsmax

        End If

        Kproc(fs).tol_Pmax = 10 : Kproc(fs).tol_LEL = 10
        Kproc(fs).tol_LOC = 1

        ' Kmax bands set the tolerance: up to 50 gives 30, up to 100 gives 20, up to 200 gives 12,
        ' and anything higher gives 10. For example, a Kmax of 108.6 gives 12, and tol_dPdt takes
        ' the same value.
        Select Case Kproc(fs).Kmax
            Case Is <= 50
                Kproc(fs).tol_Kmax = 30
            Case Is <= 100
                Kproc(fs).tol_Kmax = 20
            Case Is <= 200
                Kproc(fs).tol_Kmax = 12
            Case Else
                Kproc(fs).tol_Kmax = 10
        End Select

        Kproc(fs).tol_dPdt = Kproc(fs).tol_Kmax

    End Sub


End Module
