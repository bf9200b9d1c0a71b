' Drives a measuring-system service form for two pressure channels, read over K_COMM. One timer
' handler, TimerMeas_Tick, runs as a state machine on MeasStep, with step ranges for four modes:
' live pressure monitoring (1–4), offset adjustment (10–14), gain checking (20–22) and a channel
' test (30–44). Menu and button handlers only set `selected`, show the matching frame and jump
' MeasStep to a mode's entry step. The next tick then carries on the exchange one command per
' tick. Readings arrive as raw integers in K_COMM.vw, and dividing by 100 gives the bar values
' shown in the grids. Pressure_Setup returns every mode to pressure monitoring.
Imports Microsoft.VisualBasic.Compatibility

Friend Class K_MEAS
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Holds K_GBL.psw as it was when the form loaded, so FormClosing can restore it after the form
	''' has set its own value.
	''' </summary>
	Private prev_psw As Short
	Dim press As Single
	''' <summary>
	''' Running extremes of the pressure readings on each channel, in bar. They are reset to 0 at
	''' step 1, so a maximum never shows below 0 and a minimum never shows above 0.
	''' </summary>
	Dim p1max As Single
	Dim p1min As Single
    Dim p2max As Single
    Dim p2min As Single

    ''' <summary>
    ''' During an offset run these hold the sum of five raw readings per channel. Steps 13 and 14
    ''' then divide each sum by 5 to get the average that is sent back.
    ''' </summary>
    Dim offset1 As Single, offset2 As Single
    ''' <summary>
    ''' Counts down the sample pairs still to take in an offset run. It starts at 5 and step 12
    ''' decrements it.
    ''' </summary>
    Dim counter As Short
	''' <summary>
	''' Gain deviation in percent, computed at step 35 and judged at steps 39 and 43.
	''' </summary>
	Dim gainDev As Single, FormLoaded As Boolean = False
    ''' <summary>
    ''' vStart/tStart are taken at step 39 and vEnd/tEnd at step 43. From these, step 43 derives the
    ''' drift in bar per minute.
    ''' </summary>
    Dim tStart As Double, tEnd As Double, vStart As Double, vEnd As Double, drift As Double
    ''' <summary>
    ''' Channel-test state: vwNew is the previous raw reading, diff and mdiff are the current and
    ''' largest step between readings, dac is the D/A setting being swept, and bitx ORs together
    ''' every positive reading so that bits never seen set can be reported.
    ''' </summary>
    Dim vwNew As Integer, diff As Integer, mdiff As Integer, dac As Integer, bitx As Integer, Bitmask As Integer, errorFlag As Boolean
    ''' <summary>
    ''' MeasStep selects the TimerMeas_Tick branch to run next. `selected` records which mode is
    ''' open for OnKeyDown and, in channel-test mode, also serves as the channel number passed to
    ''' GetVar.
    ''' </summary>
    Dim MeasStep As Short, selected As Short
	
	''' <summary>
	''' Values for `selected`. channel_1 and channel_2 are 1 and 2, so they can be passed straight
	''' to K_COMM.n as channel numbers.
	''' </summary>
	Const pressure As Short = 0
	Const channel_1 As Short = 1
	Const channel_2 As Short = 2
	Const offset As Short = 3
	Const gain As Short = 4
	
    ''' <summary>
    ''' Places the form, sets tooltips when HelpLang is 1, builds the four grids and starts pressure
    ''' monitoring. On Error Resume Next lets the load finish even when a step fails. FormLoaded
    ''' stays False until the end, which keeps txt_pCbar_TextChanged from running while the controls
    ''' are being set up.
    ''' </summary>
    Private Sub K_MEAS_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        On Error Resume Next
        FormLoaded = False

        ' Aligns the form's top with the main window and its right edge with the main window's
        ' right edge.
        Me.Top = K_USER.MainTop
        Me.Left = K_GBL.MainRight - Me.Width

        K_SUBS.Init_Panel(pnlCmd, False)

        If K_USER.HelpLang = 1 Then
            ToolTip1.SetToolTip(ComIcon, " keine Verbindung ")
            ToolTip1.SetToolTip(cmdGainExit, " Ende  (Esc-Taste) ")
            ToolTip1.SetToolTip(cmdOffsetExit, " Ende  (Esc-Taste) ")
            ToolTip1.SetToolTip(cmdOffsetStart, " Start  (Eingabe-Taste) ")
            ToolTip1.SetToolTip(cmdTestExit, " Ende  (Esc-Taste) ")
            ToolTip1.SetToolTip(cmdTestStart, " Start  (Eingabe-Taste) ")
            ToolTip1.SetToolTip(cmdReset, " maximum & minimum = 0.00  (Eingabe-Taste) ")
        End If

        Me.Refresh()

        ' Pressure_Setup also sets step 1. The grids must be built before the first timer tick
        ' writes into fgPressure.
        MeasStep = 1
        Pressure_Setup()

        Init_fgGain()
        Init_fgOffset()
        Init_fgPressure()
        Init_fgChannel()

        TimerMeas.Interval = 50
        TimerMeas.Enabled = True

        ' Saves the global psw before overwriting it, and FormClosing puts it back.
        prev_psw = K_GBL.psw
        K_GBL.psw = 70

        FormLoaded = True
	End Sub
	
    ''' <summary>
    ''' Stops the timer first, so no tick can start another exchange after the final V/0/0 command
    ''' is sent. The closing then restores psw.
    ''' </summary>
    Private Sub K_MEAS_FormClosing(ByVal eventSender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        TimerMeas.Enabled = False

        K_COMM.vx = "V"
        K_COMM.n = 0
        K_COMM.vw = 0
        K_COMM.SendVar()

        K_GBL.psw = prev_psw
    End Sub

    ''' <summary>
    ''' Maps Esc and Enter to the exit and start buttons of whichever mode `selected` shows. Esc in
    ''' pressure mode (0) closes the form, and Enter there runs Reset. Enter has no case for gain
    ''' mode (4), so it does nothing there.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal kea As System.Windows.Forms.KeyEventArgs)
        Select Case kea.KeyCode
            Case Keys.Escape
                Select Case selected
                    Case 0
                        Me.Close()
                    Case 4
                        cmdGainExit_Click(cmdGainExit, New System.EventArgs())
                    Case 3
                        cmdOffsetExit_Click(cmdOffsetExit, New System.EventArgs())
                    Case 1, 2
                        cmdTestExit_Click(cmdTestExit, New System.EventArgs())
                End Select

            Case Keys.Enter
                Select Case selected
                    Case 3
                        cmdOffsetStart_Click(cmdOffsetStart, New System.EventArgs())
                    Case 0
                        CmdReset_Click(cmdReset, New System.EventArgs())
                    Case 1, 2
                        cmdTestStart_Click(cmdTestStart, New System.EventArgs())
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Each exit handler hides its frame and calls Pressure_Setup, which jumps back to step 1 and
    ''' re-enables the menus. Whatever timer interval the old mode left lasts for only one tick,
    ''' because step 1 sets 50 ms again.
    ''' </summary>
    Private Sub cmdOffsetExit_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOffsetExit.Click
		fr_Offset.Visible = FALSE
        Pressure_Setup()
    End Sub

    Private Sub cmdGainExit_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdGainExit.Click
        fr_Gain.Visible = FALSE
        Pressure_Setup()
    End Sub

    Private Sub cmdTestExit_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdTestExit.Click
		fr_Test.Visible = FALSE
        Pressure_Setup()
    End Sub

    ''' <summary>
    ''' Starts an offset run of five sample pairs. The button is hidden until step 13 or 14 shows it
    ''' again. The timer is restarted so that step 11 runs 50 ms from now instead of after the
    ''' remainder of the old interval.
    ''' </summary>
    Private Sub cmdOffsetStart_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOffsetStart.Click
		cmdOffsetStart.Visible = FALSE
		counter = 5
		offset1 = 0
		offset2 = 0

		MeasStep = 11
		
        TimerMeas.Enabled = False
		TimerMeas.Interval = 50
		TimerMeas.Enabled = True
		
		lbOffset_note.Text = "please wait ..."
		lbOffset_note.ForeColor = K_GBL.black
        lbOffset_note.BackColor = Drawing.Color.Transparent
    End Sub

    ''' <summary>
    ''' Starts the channel test at step 31. dac starts the D/A sweep at 2000, and bitx and mdiff are
    ''' cleared so that results from a previous run do not carry over. Reset_channel also clears the
    ''' orange marks of the previous run.
    ''' </summary>
    Private Sub cmdTestStart_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdTestStart.Click
		cmdTestStart.Visible = FALSE
        dac = 2000
        bitx = 0
        mdiff = 0

        MeasStep = 31

        TimerMeas.Enabled = False
		TimerMeas.Interval = 50
		TimerMeas.Enabled = True
		
		Reset_channel()
		
		lbTest_note.Text = "please wait ..."
		lbTest_note.ForeColor = K_GBL.black
        lbTest_note.BackColor = Drawing.Color.Transparent
    End Sub

    ''' <summary>
    ''' Clears the pressure cells and jumps to step 4. Step 4 sends V/0/0 and waits 1.5 s before
    ''' step 1 restarts the conversion and sets all extremes back to 0.
    ''' </summary>
    Private Sub CmdReset_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdReset.Click
        fgPressure.Rows(1).Cells(1).Value = ""
        fgPressure.Rows(1).Cells(2).Value = ""
        fgPressure.Rows(2).Cells(1).Value = ""
        fgPressure.Rows(2).Cells(2).Value = ""
        fgPressure.Rows(3).Cells(1).Value = ""
        fgPressure.Rows(3).Cells(2).Value = ""

        MeasStep = 4
        pnlCmd.Focus()
    End Sub

    Private Sub MnuChannel_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuChannel_1.Click
        MnuChannel(1)
    End Sub

    Private Sub MnuChannel_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuChannel_2.Click
        MnuChannel(2)
    End Sub

    ''' <summary>
    ''' Opens the channel-test frame for channel 1 or 2. Step 30 repeats a V/0/0 command on every
    ''' tick until cmdTestStart moves the machine to step 31.
    ''' </summary>
    Sub MnuChannel(ByVal index As Integer)
        If index = 1 Then
            selected = channel_1
            lbTest_header.Text = "Test of channel 1  (upper amplifier)"
        Else
            selected = channel_2
            lbTest_header.Text = "Test of channel 2  (lower amplifier)"
        End If

        fr_Test.Visible = True
        fr_Pressure.Visible = False
        cmdTestStart.Visible = True

        MnuTest.Enabled = False
        MnuAdjust.Enabled = False

        Reset_channel()

        MeasStep = 30

        Dim s As String

        s = vbCrLf
        s = s & "   Please connect the reference capacitor between" & vbCrLf
        s = s & "   recorder output and input of channel selected." & vbCrLf & vbCrLf
        s = s & "   Set gain on charge amplifier to 220 - 1 (2200 pC)" & vbCrLf & vbCrLf
        s = s & "   Note:" & vbCrLf
        s = s & "   this test is very sensitive regarding insulation" & vbCrLf
        s = s & "   resistance and electrical interferences !"

        lbTest.Text = s
    End Sub

    ''' <summary>
    ''' Opens gain mode and jumps to step 20. After one V/0/0 command there, steps 21 and 22
    ''' alternate between channel 1 and channel 2, reading each and showing the raw value divided by
    ''' 100.
    ''' </summary>
    Public Sub MnuGain_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuGain.Click
		selected = gain
		lbGain_header.Text = "Adjust gain of A/D-channels"
		fr_Gain.Visible = TRUE
		fr_Pressure.Visible = FALSE
		
		MnuTest.Enabled = FALSE
		MnuAdjust.Enabled = FALSE
		
		
		fgGain.Rows(1).Cells(1).Value = ""
		fgGain.Rows(1).Cells(2).Value = ""
		
		Dim s As String
		
		s = vbCrLf
		s = s & "   Adjust / verify the gain settings"& vbCrLf
		s = s & "   (e.g. after replacement of an A/D-converter chip)" & vbCrLf
		s = s & vbCrLf
		s = s & "   1. adjust first the offset," & vbCrLf
		s = s & "   2. disconnect the charge amplifiers," & vbCrLf
		s = s & "   3. connect a 10.0 V voltage source to the input," & vbCrLf
		s = s & "   4. adjust with trimmer to 20.0 bar !"
		
		lbGain.Text = s
		
		MeasStep = 20
		
		TimerMeas.Enabled = False
		TimerMeas.Interval = 50
		TimerMeas.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens offset mode. Step 10 repeats a V/0/0 command on every tick and does not advance until
    ''' cmdOffsetStart sets step 11.
    ''' </summary>
    Public Sub MnuOffset_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuOffset.Click
		selected = offset
		lbOffset_header.Text = "Adjust offset of A/D-channels"
		
		fr_Pressure.Visible = FALSE
		fr_Offset.Visible = TRUE
		cmdOffsetStart.Visible = TRUE
		
		MnuTest.Enabled = FALSE
		MnuAdjust.Enabled = FALSE
		
		
		fgOffset.Rows(1).Cells(1).Value = ""
		fgOffset.Rows(1).Cells(2).Value = ""
		fgOffset.Rows(1).Cells(1).Value = ""
		fgOffset.Rows(1).Cells(2).Value = ""
		
		lbOffset_note.Text = ""
		lbOffset_note.ForeColor = K_GBL.black
        lbOffset_note.BackColor = Drawing.Color.Transparent
		
		MeasStep = 10
		
		Dim s As String
		
		s = vbCrLf
		s = s & "   Adjust the offset settings" & vbCrLf
		s = s & "   (e.g. after replacement of an A/D-converter chip)" & vbCrLf
		s = s & vbCrLf
		s = s & "   Note:" & vbCrLf
		s = s & "   the charge amplifiers must be connected !"
		
		lbOffset.Text = s
    End Sub

    ''' <summary>
    ''' Common return point for every mode. It sets step 1, which restarts the A/D conversion and
    ''' clears the extremes, sets `selected` to pressure and re-enables both menus that the other
    ''' modes disable.
    ''' </summary>
    Private Sub Pressure_Setup()
		MeasStep = 1
		selected = pressure
		lbPressure_header.Text = "Pressure  measuring  system   ( piezoelectric )"
        fr_Pressure.Visible = True

		MnuTest.Enabled = TRUE
		MnuAdjust.Enabled = TRUE
		
		Dim s As String
		
		s = vbCrLf
		s = s & "   Vent an overpressure down to atmospheric pressure:" & vbCrLf
		s = s & vbCrLf
		s = s & "   1. charge the 20-l-sphere to an exactly known pressure" & vbCrLf
		s = s & "   2. push the 'reset' button (reset the charge amplifiers)" & vbCrLf
		s = s & "   3. open the vent valve    (vent the overpressure)" & vbCrLf
		s = s & "   4. the numbers shown in the 'minimum' field must match" & vbCrLf
		s = s & "        the given overpressure  (max. +/- 0.1 bar allowed)" & vbCrLf
		s = s & vbCrLf
		s = s & "   These measurements should be carried out fast enough" & vbCrLf
		s = s & "   to minimize the error caused by drifting !"
		
		lbPressure.Text = s
		
    End Sub

    ''' <summary>
    ''' Empties all seven result cells of fgChannel and resets their style to Style_TestW. This
    ''' removes the orange marks that step 43 sets on failed rows.
    ''' </summary>
    Private Sub Reset_channel()
		lbTest_note.Text = ""
		lbTest_note.ForeColor = K_GBL.black
        lbTest_note.BackColor = Drawing.Color.Transparent
		
		fgChannel.Rows(0).Cells(1).Value = ""
		fgChannel.Rows(1).Cells(1).Value = ""
		fgChannel.Rows(2).Cells(1).Value = ""
		fgChannel.Rows(3).Cells(1).Value = ""
		fgChannel.Rows(4).Cells(1).Value = ""
		fgChannel.Rows(5).Cells(1).Value = ""
		fgChannel.Rows(6).Cells(1).Value = ""
		
		fgChannel.Rows(0).Cells(1).Style = K_GBL.Style_TestW
		fgChannel.Rows(1).Cells(1).Style = K_GBL.Style_TestW
		fgChannel.Rows(2).Cells(1).Style = K_GBL.Style_TestW
		fgChannel.Rows(3).Cells(1).Style = K_GBL.Style_TestW
		fgChannel.Rows(4).Cells(1).Style = K_GBL.Style_TestW
		fgChannel.Rows(5).Cells(1).Style = K_GBL.Style_TestW
		fgChannel.Rows(6).Cells(1).Style = K_GBL.Style_TestW
    End Sub

    ''' <summary>
    ''' One step of the state machine per tick. The timer is switched off on entry and back on at
    ''' the very end, so a slow exchange cannot overlap the next tick. On Error Resume Next skips a
    ''' failing line but still reaches the re-enable. A step advances only when K_COMM.comm is 1, so
    ''' a failed exchange repeats the same step on the next tick.
    ''' </summary>
    Private Sub TimerMeas_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TimerMeas.Tick
        On Error Resume Next
        TimerMeas.Enabled = False

        ' The step logic runs only when commState is 2 or 0. In any other state the tick only
        ' re-arms the timer and leaves ComIcon unchanged. Where commState is 0, several steps
        ' replace the received vw with a substitute value.
        If K_COMM.commState = 2 Or K_COMM.commState = 0 Then
            Select Case MeasStep
                Case 1
                    ' The 1500 ms left by step 4 applies to the tick that brings us here.
                    ' Resetting to 50 ms restores normal polling.
                    TimerMeas.Interval = 50

                    K_COMM.vx = "V"
                    K_COMM.n = 0
                    K_COMM.vw = 1  'start conversion A/D
                    K_COMM.SendVar()

                    If K_COMM.comm = 1 Then
                        p1max = 0.0#
                        p1min = 0.0#
                        p2max = 0.0#
                        p2min = 0.0#

                        fgPressure.Rows(1).Cells(1).Value = VB6.Format(p1max, "###0.00")
                        fgPressure.Rows(1).Cells(2).Value = VB6.Format(p2max, "###0.00")

                        fgPressure.Rows(3).Cells(1).Value = VB6.Format(p1min, "###0.00")
                        fgPressure.Rows(3).Cells(2).Value = VB6.Format(p2min, "###0.00")

                        MeasStep = 2
                    End If

                ' Steps 2 and 3 alternate, reading channel 1 and then channel 2, so each channel
                ' is updated every second tick. Raw values divided by 100 give bar. For example,
                ' vw = 123 gives 1.23 bar, which becomes the new maximum if it exceeds the stored
                ' one.
                Case 2
                    K_COMM.vx = "V"
                    K_COMM.n = 1
                    K_COMM.GetVar()

                    If K_COMM.comm = 1 Then
                        If K_COMM.commState = 0 Then
                            ' CInt(10 * Rnd() - 5) gives an integer from about -5 to 5, which is
                            ' -0.05 to 0.05 bar after scaling.
                            K_COMM.vw = CInt(10 * Rnd() - 5)
                        End If

                        press = K_COMM.vw / 100.0#

                        If p1max < press Then
                            p1max = press
                        End If
                        If p1min > press Then
                            p1min = press
                        End If

                        fgPressure.Rows(2).Cells(1).Value = VB6.Format(press, "###0.00")
                        fgPressure.Rows(1).Cells(1).Value = VB6.Format(p1max, "###0.00")
                        fgPressure.Rows(3).Cells(1).Value = VB6.Format(p1min, "###0.00")
                        MeasStep = 3
                    End If

                Case 3
                    K_COMM.vx = "V"
                    K_COMM.n = 2
                    K_COMM.GetVar()

                    If K_COMM.comm = 1 Then
                        If K_COMM.commState = 0 Then
                            K_COMM.vw = CInt(10 * Rnd() - 4)
                        End If
                        press = K_COMM.vw / 100.0#
                        If p2max < press Then
                            p2max = press
                        End If
                        If p2min > press Then
                            p2min = press
                        End If
                        fgPressure.Rows(2).Cells(2).Value = VB6.Format(press, "###0.00")
                        fgPressure.Rows(1).Cells(2).Value = VB6.Format(p2max, "###0.00")
                        fgPressure.Rows(3).Cells(2).Value = VB6.Format(p2min, "###0.00")
                        MeasStep = 2
                    End If

                ' Reached only from the Reset button. The V/0/0 command is followed by a 1.5 s
                ' pause before step 1 restarts the conversion and zeroes the extremes.
                Case 4
                    K_COMM.vx = "V"
                    K_COMM.n = 0
                    K_COMM.vw = 0  'start conversion A/D
                    K_COMM.SendVar()

                    If K_COMM.comm = 1 Then
                        TimerMeas.Interval = 1500
                        MeasStep = 1
                    End If

                    ' *********************** OFFSET ************************
                Case 10
                    K_COMM.vx = "V"
                    K_COMM.n = 0
                    K_COMM.vw = 0  'start conversion A/D
                    K_COMM.SendVar()

                ' Steps 11 and 12 read channels 1 and 2 with command W and add each raw value to
                ' its sum. The grid shows the running sum divided by 100, not the average, until
                ' step 13 divides.
                Case 11
                    K_COMM.vx = "W"
                    K_COMM.n = 1
                    K_COMM.GetVar()

                    If K_COMM.comm = 1 Then
                        offset1 = offset1 + K_COMM.vw
                        fgOffset.Rows(1).Cells(1).Value = VB6.Format(offset1 / 100, "###0.00")
                        fgOffset.Rows(1).Cells(1).Value = VB6.Format(offset1 / 100, "###0.00")
                        TimerMeas.Interval = 20
                        MeasStep = 12
                    End If

                Case 12
                    K_COMM.vx = "W"
                    K_COMM.n = 2
                    K_COMM.GetVar()

                    If K_COMM.comm = 1 Then
                        offset2 = offset2 + K_COMM.vw
                        fgOffset.Rows(1).Cells(2).Value = VB6.Format(offset2 / 100, "###0.00")
                        fgOffset.Rows(1).Cells(2).Value = VB6.Format(offset2 / 100, "###0.00")
                        ' Five pairs are taken 200 ms apart. When counter reaches 0, step 13
                        ' follows after 20 ms.
                        counter = counter - 1 : If counter > 0 Then
                            TimerMeas.Interval = 200
                            MeasStep = 11
                        Else
                            TimerMeas.Interval = 20
                            MeasStep = 13
                        End If
                    End If

                Case 13

                    ' The sums of five readings must both be under 55 raw units, meaning each
                    ' average is under 11 units (0.11 bar). For example, readings 10, 12, 8, 9 and
                    ' 11 sum to 50, which passes, and offset1 becomes 10. That value is sent with
                    ' J to channel 1.
                    If Math.Abs(offset1) < 55.0# And Math.Abs(offset2) < 55.0# Then
                        offset1 = offset1 / 5
                        fgOffset.Rows(1).Cells(1).Value = VB6.Format(offset1 / 100, "###0.00")
                        fgOffset.Rows(1).Cells(1).Value = VB6.Format(offset1 / 100, "###0.00")

                        K_COMM.vx = "J"
                        K_COMM.n = 1
                        K_COMM.vw = offset1
                        K_COMM.SendVar()

                        If K_COMM.comm = 1 Then
                            MeasStep = 14
                        Else
                            ' On a failed send the average is multiplied back into a sum, because
                            ' this step repeats on the next tick and will divide by 5 again.
                            offset1 = offset1 * 5
                        End If
                    Else
                        ' When either sum is too large, no J command is sent. The run stops with
                        ' "faulty !" and the start button returns.
                        cmdOffsetStart.Visible = True
                        lbOffset_note.Text = "faulty !"
                        lbOffset_note.ForeColor = K_GBL.black
                        lbOffset_note.BackColor = K_GBL.MixOrange
                        MeasStep = 10
                    End If

                ' Same as step 13 for channel 2, but without the range check, which step 13
                ' already made for both channels. On success the run ends with "done" and returns
                ' to the idle step 10.
                Case 14
                    offset2 = offset2 / 5
                    fgOffset.Rows(1).Cells(2).Value = VB6.Format(offset2 / 100, "###0.00")
                    fgOffset.Rows(1).Cells(2).Value = VB6.Format(offset2 / 100, "###0.00")

                    K_COMM.vx = "J"
                    K_COMM.n = 2
                    K_COMM.vw = offset2
                    K_COMM.SendVar()

                    If K_COMM.comm = 1 Then
                        cmdOffsetStart.Visible = True
                        lbOffset_note.Text = "done"
                        lbOffset_note.ForeColor = K_GBL.black
                        lbOffset_note.BackColor = K_GBL.CaliW
                        MeasStep = 10
                    Else
                        ' Undoes the division, as in step 13, so that the retry divides a sum
                        ' again.
                        offset2 = offset2 * 5
                    End If

                    ' *********************** GAIN A/D ************************
                Case 20
                    K_COMM.vx = "V"
                    K_COMM.n = 0
                    K_COMM.vw = 0  'start conversion A/D
                    K_COMM.SendVar()

                    If K_COMM.comm = 1 Then
                        TimerMeas.Interval = 20
                        MeasStep = 21
                    End If

                ' `press` holds the raw value here, unlike the pressure steps, which store bar.
                ' The division by 100 happens only for display.
                Case 21
                    K_COMM.vx = "V"
                    K_COMM.n = 1
                    K_COMM.GetVar()

                    If K_COMM.comm = 1 Then
                        press = K_COMM.vw
                        fgGain.Rows(1).Cells(1).Value = VB6.Format(press / 100, "###0.00")
                        MeasStep = 22
                    End If

                Case 22
                    K_COMM.vx = "V"
                    K_COMM.n = 2
                    K_COMM.GetVar()

                    If K_COMM.comm = 1 Then
                        press = K_COMM.vw
                        fgGain.Rows(1).Cells(2).Value = VB6.Format(press / 100, "###0.00")
                        MeasStep = 21
                    End If

                    ' *********************** TEST ************************
                Case 30
                    K_COMM.vx = "V"
                    K_COMM.n = 0
                    K_COMM.vw = 0  'start conversion A/D
                    K_COMM.SendVar()

                Case 31
                    K_COMM.vx = "U"
                    K_COMM.n = 1
                    K_COMM.vw = 2000  'open relay for ref-capacitor
                    K_COMM.SendVar()

                    If K_COMM.comm = 1 Then
                        MeasStep = 32
                    End If

                ' Steps 32–33 send V/0/0, wait 1 s and then send V/0/1 followed by a 300 ms wait.
                ' Step 34 sends U/1/0 and waits another 300 ms before step 35 reads.
                Case 32
                    K_COMM.vx = "V"
                    K_COMM.n = 0
                    K_COMM.vw = 0  'start conversion A/D
                    K_COMM.SendVar()

                    If K_COMM.comm = 1 Then
                        TimerMeas.Interval = 1000
                        MeasStep = 33
                    End If

                Case 33
                    TimerMeas.Interval = 50
                    K_COMM.vx = "V"
                    K_COMM.n = 0
                    K_COMM.vw = 1  'start conversion A/D
                    K_COMM.SendVar()

                    If K_COMM.comm = 1 Then
                        TimerMeas.Interval = 300
                        MeasStep = 34
                    End If

                Case 34
                    TimerMeas.Interval = 50
                    K_COMM.vx = "U"
                    K_COMM.n = 1
                    K_COMM.vw = 0  'enable output channels
                    K_COMM.SendVar()

                    If K_COMM.comm = 1 Then
                        TimerMeas.Interval = 300
                        MeasStep = 35
                    End If

                ' Reads the selected channel; K_COMM.n is 1 or 2 because `selected` holds the
                ' channel constant. gainDev = 0.1 × raw − 100. For example, raw 1020 gives +2.0 %,
                ' and any raw value from 900 to 1100 stays within the ±10 % limit applied at step
                ' 39.
                Case 35
                    TimerMeas.Interval = 50
                    K_COMM.vx = "V"
                    K_COMM.n = selected
                    K_COMM.GetVar()

                    If K_COMM.comm = 1 Then
                        gainDev = 0.1 * K_COMM.vw - 100.0#
                        MeasStep = 36
                    End If

                ' Steps 36–38 repeat the sequence of steps 32–34 in reverse: U/1/2000, then V/0/0
                ' with a 1 s wait, then V/0/1 with a 300 ms wait.
                Case 36
                    K_COMM.vx = "U"
                    K_COMM.n = 1
                    K_COMM.vw = 2000  'disable output channels
                    K_COMM.SendVar()

                    If K_COMM.comm = 1 Then
                        MeasStep = 37
                    End If

                Case 37
                    K_COMM.vx = "V"
                    K_COMM.n = 0
                    K_COMM.vw = 0  'start conversion A/D
                    K_COMM.SendVar()

                    If K_COMM.comm = 1 Then
                        TimerMeas.Interval = 1000
                        MeasStep = 38
                    End If

                Case 38
                    TimerMeas.Interval = 50
                    K_COMM.vx = "V"
                    K_COMM.n = 0
                    K_COMM.vw = 1  'start conversion A/D
                    K_COMM.SendVar()

                    If K_COMM.comm = 1 Then
                        TimerMeas.Interval = 300
                        MeasStep = 39
                    End If

                ' Takes the baseline for the sweep and the drift measurement. vwNew becomes the
                ' first value for step comparisons, and vStart/tStart are the start point for
                ' drift. The gain result is shown only now, and a deviation over 10 % stops the
                ' test before the sweep.
                Case 39
                    TimerMeas.Interval = 50
                    K_COMM.vx = "V"
                    K_COMM.n = selected
                    K_COMM.GetVar()

                    If K_COMM.comm = 1 Then
                        vwNew = K_COMM.vw
                        vStart = K_COMM.vw
                        tStart = Microsoft.VisualBasic.DateAndTime.Timer

                        If K_COMM.commState = 0 Then
                            gainDev = 2.0#
                        End If

                        fgChannel.Rows(0).Cells(1).Value = VB6.Format(gainDev, "####0.0")

                        If Math.Abs(gainDev) > 10.0# Then
                            lbTest_note.Text = "check settings !"
                            lbTest_note.ForeColor = K_GBL.black
                            lbTest_note.BackColor = K_GBL.MixOrange
                            cmdTestStart.Visible = True
                            MeasStep = 30
                        Else
                            MeasStep = 40
                        End If
                    End If

                ' Steps 40 and 41 form the sweep loop. Step 40 writes dac to the D/A and waits 100
                ' ms. Step 41 reads the channel and schedules the next step 40 after 10 ms.
                Case 40
                    K_COMM.vx = "U"
                    K_COMM.n = 1
                    K_COMM.vw = dac  'set D/A to dac
                    K_COMM.SendVar()

                    If K_COMM.comm = 1 Then
                        TimerMeas.Interval = 100
                        MeasStep = 41
                    End If

                Case 41
                    TimerMeas.Interval = 10
                    K_COMM.vx = "V"
                    K_COMM.n = selected
                    K_COMM.GetVar()

                    If K_COMM.comm = 1 Then
                        If K_COMM.commState = 0 Then
                            K_COMM.vw = vwNew + 1
                        End If

                        ' diff is the step between this reading and the previous one, and mdiff
                        ' keeps the largest step seen so far. Under commState 0 the substitute
                        ' reading is always previous + 1, so diff is 1.
                        diff = Math.Abs(K_COMM.vw - vwNew)

                        If diff > mdiff Then
                            mdiff = diff
                        End If

                        vwNew = K_COMM.vw  'next measurement channel

                        ' The D/A output is shown as 250 + 2.5 × dac mV. For example, dac 2000
                        ' shows 5250.0, dac 0 shows 250.0 and dac -100 shows 0.0.
                        fgChannel.Rows(1).Cells(1).Value = VB6.Format(250.0# + 2.5 * dac, "####0.0")
                        fgChannel.Rows(2).Cells(1).Value = VB6.Format(K_COMM.vw / 100.0#, "####0.00")

                        ' The current step width is written only when it is non-zero, so the cell
                        ' keeps the last non-zero step.
                        If diff > 0 Then fgChannel.Rows(3).Cells(1).Value = VB6.Format(diff / 100.0#, "####0.00")

                        fgChannel.Rows(4).Cells(1).Value = VB6.Format(mdiff / 100.0#, "####0.00")

                        ' Every positive reading is ORed into bitx. The string then lists bits 9
                        ' down to 0, with a digit for each bit never seen set and "-" for each bit
                        ' seen. For example, bitx = &H3FE gives "---------0".
                        If K_COMM.vw > 0 Then
                            bitx = bitx Or K_COMM.vw

                            Dim i As Short
                            Dim s As String

                            s = ""

                            Bitmask = 512
                            For i = 1 To 10

                                If (bitx And Bitmask) = 0 Then
                                    Select Case Bitmask
                                        Case 512
                                            s = s & "9"
                                        Case 256
                                            s = s & "8"
                                        Case 128
                                            s = s & "7"
                                        Case 64
                                            s = s & "6"
                                        Case 32
                                            s = s & "5"
                                        Case 16
                                            s = s & "4"
                                        Case 8
                                            s = s & "3"
                                        Case 4
                                            s = s & "2"
                                        Case 2
                                            s = s & "1"
                                        Case 1
                                            s = s & "0"
                                        Case Else
                                            s = s & "X"
                                    End Select
                                Else
                                    s = s & "-"
                                End If

                                Bitmask = Bitmask \ 2
                            Next i

                            fgChannel.Rows(6).Cells(1).Value = s
                        End If

                        ' The sweep continues while dac is above -100 and the last reading is
                        ' below 512. This gives at most 2100 passes (dac 2000 down to -99), and it
                        ' ends earlier once a reading reaches 512.
                        dac = dac - 1
                        If dac > -100 And vwNew < 512 Then
                            MeasStep = 40
                        Else
                            MeasStep = 42
                        End If
                    End If

                ' Sets the D/A back to 2000 and waits 300 ms before the final reading.
                Case 42
                    K_COMM.vx = "U"
                    K_COMM.n = 1
                    K_COMM.vw = 2000  'set D/A to 2000
                    K_COMM.SendVar()

                    If K_COMM.comm = 1 Then
                        TimerMeas.Interval = 300
                        MeasStep = 43
                    End If

                Case 43
                    TimerMeas.Interval = 10
                    K_COMM.vx = "V"
                    K_COMM.n = selected
                    K_COMM.GetVar()

                    If K_COMM.comm = 1 Then
                        vEnd = K_COMM.vw
                        tEnd = Microsoft.VisualBasic.DateAndTime.Timer

                        ' Timer returns seconds, so (raw difference ÷ 100) bar ÷ seconds × 60
                        ' gives bar/min, which is the factor 0.6. For example, a rise from 100 to
                        ' 110 raw over 50 s gives 0.12 bar/min. If no time has passed, drift keeps
                        ' its previous value.
                        If tEnd <> tStart Then
                            drift = 0.6 * (vEnd - vStart) / (tEnd - tStart)
                        End If
                        fgChannel.Rows(5).Cells(1).Value = VB6.Format(drift, "####0.00")

                        ' Pass rules: gain deviation within ±10 %, largest step at most 10 raw
                        ' units (0.10), drift within ±0.2 bar/min, and bits 0–8 each seen set at
                        ' least once; bit 9 is not required. Each failing row is coloured orange.
                        errorFlag = False
                        If Math.Abs(gainDev) > 10.0# Then
                            fgChannel.Rows(0).Cells(1).Style = K_GBL.Style_orange
                            errorFlag = True
                        End If
                        If Math.Abs(mdiff) > 10 Then
                            fgChannel.Rows(4).Cells(1).Style = K_GBL.Style_orange
                            errorFlag = True
                        End If
                        If Math.Abs(drift) > 0.2 Then
                            fgChannel.Rows(5).Cells(1).Style = K_GBL.Style_orange
                            errorFlag = True
                        End If
                        If (bitx And &H1FF) <> &H1FF Then
                            fgChannel.Rows(6).Cells(1).Style = K_GBL.Style_orange
                            errorFlag = True
                        End If
                        If errorFlag Then
                            lbTest_note.Text = "faulty"
                            lbTest_note.ForeColor = K_GBL.black
                            lbTest_note.BackColor = K_GBL.MixOrange
                        Else
                            lbTest_note.Text = "passed"
                            lbTest_note.ForeColor = K_GBL.black
                            lbTest_note.BackColor = K_GBL.CaliW
                        End If

                        MeasStep = 44
                    End If

                ' Sends U/1/0, then shows the start button again and returns to the idle step 30.
                Case 44
                    TimerMeas.Interval = 50
                    K_COMM.vx = "U"
                    K_COMM.n = 1
                    K_COMM.vw = 0  'disable output channels
                    K_COMM.SendVar()

                    If K_COMM.comm = 1 Then
                        cmdTestStart.Visible = True
                        MeasStep = 30
                    End If
            End Select

            ' ComIcon is shown while comm is 3 and hidden for any other result of the last
            ' exchange.
            If K_COMM.comm = 3 Then
                ComIcon.Visible = True
            Else
                ComIcon.Visible = False
            End If
        End If
        TimerMeas.Enabled = True
    End Sub

	''' <summary>
	''' Turns the value typed in txt_pCbar into c = |20 × value| and shows it in lb_pC. It also
	''' splits c into a number of at most three digits (d) and a power of ten (i), shown as "d / i".
	''' Values above 999400, and zero, show "-". The FormLoaded guard ignores text changes made
	''' during load.
	''' </summary>
	Private Sub txt_pCbar_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_pCbar.TextChanged
        If FormLoaded = False Then Exit Sub
        On Error Resume Next

        Dim i As Integer, d As Integer, c As Integer
        Dim _pCbar As Double

        _pCbar = K_SUBS.GetDouble(txt_pCbar.Text)

        c = Math.Abs(CInt(20.0# * _pCbar))

        If c > 0 Then
            lb_pC.Text = c.ToString

            ' Each upper limit keeps the rounded d at or below 999. For example, c = 9994 gives d
            ' = 999 and "999 / 1", while c = 9995 falls into the next case and gives "100 / 2". c
            ' = 246 shows "246 / 0".
            Select Case c
                Case Is <= 999
                    i = 0
                    d = c
                Case Is <= 9994
                    i = 1
                    d = CInt(c / 10.0#)
                Case Is <= 99940
                    i = 2
                    d = CInt(c / 100.0#)
                Case Is <= 999400
                    i = 3
                    d = CInt(c / 1000.0#)
                Case Else
                    i = -1
                    d = -1
            End Select

            If i >= 0 Then
                lb_ampl.Text = d.ToString & " / " & i.ToString
            Else
                lb_ampl.Text = "-"
            End If
        Else
            lb_pC.Text = "-"
            lb_ampl.Text = "-"
        End If
	End Sub

    ''' <summary>
    ''' Splits the grid width into 60 units across four columns (20/15/15/10). It adds a header row
    ''' plus maximum, current and minimum rows. The grid height is set to the sum of the row
    ''' heights, so all rows are visible without scrolling.
    ''' </summary>
    Private Sub Init_fgPressure()

        Dim w As Double
        Dim i As Integer

        With fgPressure

            w = CDbl(.Width / 60.0#)

            .Rows.Clear()

            .Columns(0).Width = CInt(20.0# * w)
            .Columns(1).Width = CInt(15.0# * w)
            .Columns(2).Width = CInt(15.0# * w)
            .Columns(3).Width = CInt(10.0# * w)

            .Rows.Add(4)

            .Rows(0).Height = txt_pCbar.Height
            .Rows(0).Cells(0).Style = K_GBL.Style_PropH_left
            .Rows(0).Cells(1).Style = K_GBL.Style_PropH_bold
            .Rows(0).Cells(2).Style = K_GBL.Style_PropH_bold
            .Rows(0).Cells(3).Style = K_GBL.Style_PropH

            .Rows(0).Cells(0).Value = " channel:"
            .Rows(0).Cells(1).Value = "1"
            .Rows(0).Cells(2).Value = "2"

            For i = 1 To 3
                .Rows(i).Height = lbPressure_header.Height
                .Rows(i).Cells(0).Style = K_GBL.Style_PropL_left
                .Rows(i).Cells(1).Style = K_GBL.Style_PropV
                .Rows(i).Cells(2).Style = K_GBL.Style_PropV
                .Rows(i).Cells(3).Style = K_GBL.Style_PropL_left
            Next i

            .Rows(1).Cells(0).Value = " maximum:"
            .Rows(2).Cells(0).Value = " current:"
            .Rows(3).Cells(0).Value = " minimum:"

            .Rows(1).Cells(3).Value = " bar"
            .Rows(2).Cells(3).Value = " bar"
            .Rows(3).Cells(3).Value = " bar"

            .Height = .Rows(0).Height + 3 * .Rows(1).Height

            .Visible = True

        End With
    End Sub

    ''' <summary>
    ''' Offset grid: the same 20/15/15/10 column split as fgPressure, with a header row and one
    ''' "current" row that steps 11–14 write into.
    ''' </summary>
    Private Sub Init_fgOffset()

        Dim w As Double
        
        With fgOffset

            w = CDbl(.Width / 60.0#)

            .Rows.Clear()

            .Columns(0).Width = CInt(20.0# * w)
            .Columns(1).Width = CInt(15.0# * w)
            .Columns(2).Width = CInt(15.0# * w)
            .Columns(3).Width = CInt(10.0# * w)

            .Rows.Add(2)

            .Rows(0).Height = txt_pCbar.Height
            .Rows(0).Cells(0).Style = K_GBL.Style_CaliH_left
            .Rows(0).Cells(1).Style = K_GBL.Style_CaliH_bold
            .Rows(0).Cells(2).Style = K_GBL.Style_CaliH_bold
            .Rows(0).Cells(3).Style = K_GBL.Style_CaliH

            .Rows(0).Cells(0).Value = " channel:"
            .Rows(0).Cells(1).Value = "1"
            .Rows(0).Cells(2).Value = "2"

            .Rows(1).Height = lbOffset_header.Height
            .Rows(1).Cells(0).Style = K_GBL.Style_CaliL_left
            .Rows(1).Cells(1).Style = K_GBL.Style_CaliV
            .Rows(1).Cells(2).Style = K_GBL.Style_CaliV
            .Rows(1).Cells(3).Style = K_GBL.Style_CaliL_left

            .Rows(1).Cells(0).Value = " current:"
            .Rows(1).Cells(3).Value = " bar"

            .Height = .Rows(0).Height + .Rows(1).Height

            .Visible = True

        End With
    End Sub

    ''' <summary>
    ''' Gain grid with the same layout as fgOffset. Steps 21 and 22 write into row 1, columns 1 and
    ''' 2.
    ''' </summary>
    Private Sub Init_fgGain()

        Dim w As Double

        With fgGain

            w = CDbl(.Width / 60.0#)

            .Rows.Clear()

            .Columns(0).Width = CInt(20.0# * w)
            .Columns(1).Width = CInt(15.0# * w)
            .Columns(2).Width = CInt(15.0# * w)
            .Columns(3).Width = CInt(10.0# * w)

            .Rows.Add(2)

            .Rows(0).Height = txt_pCbar.Height
            .Rows(0).Cells(0).Style = K_GBL.Style_CaliH_left
            .Rows(0).Cells(1).Style = K_GBL.Style_CaliH_bold
            .Rows(0).Cells(2).Style = K_GBL.Style_CaliH_bold
            .Rows(0).Cells(3).Style = K_GBL.Style_CaliH

            .Rows(0).Cells(0).Value = " channel:"
            .Rows(0).Cells(1).Value = "1"
            .Rows(0).Cells(2).Value = "2"

            .Rows(1).Height = lbGain_header.Height
            .Rows(1).Cells(0).Style = K_GBL.Style_CaliL_left
            .Rows(1).Cells(1).Style = K_GBL.Style_CaliV
            .Rows(1).Cells(2).Style = K_GBL.Style_CaliV
            .Rows(1).Cells(3).Style = K_GBL.Style_CaliL_left

            .Rows(1).Cells(0).Value = " current:"
            .Rows(1).Cells(3).Value = " bar"

            .Height = .Rows(0).Height + .Rows(1).Height

            .Visible = True

        End With
    End Sub

    ''' <summary>
    ''' Channel-test grid: the width is split 45/25 out of 70 units, with seven result rows. Their
    ''' indexes 0–6 are the rows that steps 39–43 fill and Reset_channel clears.
    ''' </summary>
    Private Sub Init_fgChannel()

        Dim w As Double
        Dim i As Integer

        With fgChannel
            w = CDbl(.Width / 70.0#)

            .Rows.Clear()

            .Columns(0).Width = CInt(45.0# * w)
            .Columns(1).Width = CInt(25.0# * w)

            .Rows.Add(7)

            For i = 0 To 6
                .Rows(i).Height = txt_pCbar.Height
                .Rows(i).Cells(0).Style = K_GBL.Style_TestV_left
                .Rows(i).Cells(1).Style = K_GBL.Style_TestW
            Next i

            .Rows(0).Cells(0).Value = " 1.  deviation of gain [%]"
            .Rows(1).Cells(0).Value = " 2.  output of D/A [mv]"
            .Rows(2).Cells(0).Value = " 3.  input of   A/D [bar]"
            .Rows(3).Cells(0).Value = " 4.  stepwidth, current"
            .Rows(4).Cells(0).Value = " 5.  stepwidth, maximum"
            .Rows(5).Cells(0).Value = " 6.  drift  [bar/min]"
            .Rows(6).Cells(0).Value = " 7.  missing codes"

            .Height = 7 * .Rows(0).Height
            .Visible = True

        End With
    End Sub

    ''' <summary>
    ''' Opens one of two help documents, chosen by HelpLang.
    ''' </summary>
    Private Sub MnuHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuHelp.Click
        If K_USER.HelpLang = 1 Then
            K_SUBS.GetHelp("B000_080.pdf")
        Else
            K_SUBS.GetHelp("B000_081.pdf")
        End If
    End Sub
End Class
