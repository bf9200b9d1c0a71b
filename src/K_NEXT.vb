' Collects the settings for one new test of process Kproc(fs), drives the connected instrument
' through a stepped command sequence to run it, and fills slot Ktests(ni) with the returned
' results and pressure curves. Load picks an earlier test oi to prefill the inputs and reserves ni
' = TestCnt + 1; cmdStart_Click validates the inputs through Get_new_parameters and sets NextStep
' to 1. From then on, each BackColor change of Trigger performs one step in
' Trigger_BackColorChanged, and Show_Status renders the current NextStatus. A successful final
' step marks the slot valid and closes the form, and FormClosing commits it as the current test
' and runs evaluation, audit and file update. With commState 0 the instrument is simulated:
' Sim_Next sends start values and Adapt_simulated_curve supplies the curves.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.io
Partial Friend Class K_NEXT
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Positions of the five CboSource entries in list order. The IgnSource codes stored in tests
	''' are different (wire is 4, condenser is 2); see the mapping in
	''' CboSource_SelectionChangeCommitted.
	''' </summary>
	Private Const iCboNone As Short = 0
	Private Const iCboChem As Short = 1
	Private Const iCboWire As Short = 2
	Private Const iCboPerm As Short = 3
	Private Const iCboCond As Short = 4

	Private Twait As Double
	''' <summary>
	''' Tcnt counts consecutive steps whose exchange ended with comm = 3. At the fifth one the
	''' sequence is parked in status 0 until communication returns.
	''' </summary>
	Private Tdly, Tcnt, tvCorr, tveAct As Integer 'waiting time of pressure test in ms
	Private tveSum As Double ' sum of effective ignition delay times
	Private tveNo As Integer ' number of effective tveffs.

	Private TwS As Integer 'waiting time of pressure test in ms
	''' <summary>
	''' Step and status saved when communication is lost, and restored by the first step that no
	''' longer reports comm = 3 while the status is 0.
	''' </summary>
	Private PrevStep, PrevStatus As Integer
	''' <summary>
	''' Text that Show_Status displays for status 7.
	''' </summary>
	Private ErrText As String
	Private withDust As Boolean

	''' <summary>
	''' Current step of the state machine in Trigger_BackColorChanged. Negative steps read sensor
	''' calibration and live pressures, 0 polls the trigger status, and 1 to 61 run a test and fetch
	''' its results.
	''' </summary>
	Private NextStep As Integer
	''' <summary>
	''' Display state for Show_Status, from -1 (idle) to 7 (error). cmdStart is visible only in
	''' state 2.
	''' </summary>
	Private NextStatus As Integer
	''' <summary>
	''' Value of the global psw before Load set it to 80; FormClosing restores it.
	''' </summary>
	Private prev_psw As Short
	''' <summary>
	''' Stays False until Load has filled every control, so the change handlers ignore the changes
	''' Load makes itself.
	''' </summary>
	Private FormLoaded As Boolean = False

	''' <summary>
	''' ni is the slot being filled for the new test (TestCnt + 1). oi is the earlier test used to
	''' prefill the inputs, or 0 when there are no tests.
	''' </summary>
	Private ni, oi As Short
	
	''' <summary>
	''' Next index in pressure_1 and pressure_2 to fill during curve transmission; only 1 to 500 are
	''' stored.
	''' </summary>
	Private cptr As Integer
	''' <summary>
	''' Packets received so far. Multiplied by packet_offset (read in step 12), it gives the address
	''' requested for each packet.
	''' </summary>
	Private PacketNo As Integer
	Dim packet_offset As Integer

	''' <summary>
	''' txs and txe hold Now.Ticks at the start of a timed wait and the deadline that ends it; the
	''' progress bar also uses them. tmax is the upper limit for tz in Adjustments.
	''' </summary>
	Private txs, txe, tmax As Double
    ''' <summary>
    ''' Resolution / 1000, which Adjustments adds to every nonzero measured time.
    ''' </summary>
    Private tcorr As Single
	''' <summary>
	''' True in statuses 3, 4 and 5, where prg_Wait follows the elapsed part of the txs..txe wait
	''' instead of step counts.
	''' </summary>
	Private FloodTimer As Boolean
	''' <summary>
	''' Set in Load from the igniters setting. When tvSet is 60 ms, step 1 adds 25 counts to the
	''' timer value.
	''' </summary>
	Private Simex As Boolean
    ''' <summary>
    ''' Records that step 1 added 25 counts, so step 15 can remove them from the ignition time it
    ''' reads back.
    ''' </summary>
    Dim tv_adjusted As Boolean
	
	Private Sub K_NEXT_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any failing statement is skipped, so the form still opens with whatever could be set.
        On Error Resume Next
        FormLoaded = False
		' psw is saved here and put back in FormClosing.
		prev_psw = psw : psw = 80
		Me.Top = MainTop + MainHeight - Me.Height
		Me.Left = MainRight - Me.Width
		Me.Text = " " & Kproc(fs).Name.Trim
        Init_horizontal_Panel(pnlInfo, True)
        ' Reuse the process's active test when it is also the global current test ti and is valid.
        ' Otherwise, if the active test is invalid, search from the newest test backwards for the
        ' latest valid test of process fs and make it active. If none is found, oi keeps the
        ' invalid index and the default branch below applies.
        If ti = Kproc(fs).TestAct And Ktests(ti).valid Then
            oi = Kproc(fs).TestAct
        Else
            oi = Kproc(fs).TestAct
            If Not Ktests(oi).valid Then
                If Kglobal.TestCnt > 0 Then
                    Dim tix As Integer
                    For tix = Kglobal.TestCnt To 1 Step -1
                        If Ktests(tix).Proc_No = fs And Ktests(tix).valid Then
                            Kproc(fs).TestAct = tix
                            oi = tix
                            Exit For
                        End If
                    Next tix
                Else
                    ' With no tests at all, index 0 is used. Its valid flag decides between
                    ' prefilling and defaults.
                    oi = 0
                End If
            End If
        End If
        Me.Refresh()
        ' Reserve the slot after the last test. It stays invalid until step 61 succeeds, and
        ' FormClosing commits only a valid slot.
        ni = Kglobal.TestCnt + 1
        Ktests(ni).valid = False 'invalidate next test.

        cboSeries.Items.Clear()
        cboSeries.Items.Add("    1")
        cboSeries.Items.Add("    2")
        cboSeries.Items.Add("    3")
        cboSeries.Items.Add("    4")
        cboSeries.Items.Add("    5")
        cboSeries.Items.Add("    6")
        cboSeries.Items.Add("    7")
        cboSeries.Items.Add("    8")
        cboSeries.Items.Add("    9")

        ' Concentrations in g/m3; each entry corresponds by index to the 20-l entry in cbog20.
        cbogm3.Items.Clear()
        cbogm3.Items.Add("  10")
        cbogm3.Items.Add("  20")
        cbogm3.Items.Add("  30")
        cbogm3.Items.Add("  60")
        cbogm3.Items.Add("  125")
        cbogm3.Items.Add("  250")
        cbogm3.Items.Add("  500")
        cbogm3.Items.Add("  750")
        cbogm3.Items.Add("  1000")
        cbogm3.Items.Add("  1250")
        cbogm3.Items.Add("  1500")
        cbogm3.Items.Add("  1750")
        cbogm3.Items.Add("  2000")
        cbogm3.Items.Add("  2250")
        cbogm3.Items.Add("  2500")
        cbogm3.Items.Add("  2750")
        cbogm3.Items.Add("  3000")


        ' Each cbog20 entry equals the cbogm3 entry at the same index divided by 50, e.g. 125 / 50
        ' = 2.5 and 3000 / 50 = 60. The TextChanged handlers keep the same factor.
        cbog20.Items.Clear()
        cbog20.Items.Add("  " & Format(0.2, "0.0"))
        cbog20.Items.Add("  " & Format(0.4, "0.0"))
        cbog20.Items.Add("  " & Format(0.6, "0.0"))
        cbog20.Items.Add("  " & Format(1.2, "0.0"))
        cbog20.Items.Add("  " & Format(2.5, "0.0"))
        cbog20.Items.Add("  5")
        cbog20.Items.Add("  10")
        cbog20.Items.Add("  15")
        cbog20.Items.Add("  20")
        cbog20.Items.Add("  25")
        cbog20.Items.Add("  30")
        cbog20.Items.Add("  35")
        cbog20.Items.Add("  40")
        cbog20.Items.Add("  45")
        cbog20.Items.Add("  50")
        cbog20.Items.Add("  55")
        cbog20.Items.Add("  60")

        cboVol.Items.Clear()
        cboVol.Items.Add("  0")
        cboVol.Items.Add("  " & Format(0.5, "0.0"))
        cboVol.Items.Add("  " & Format(1, "0.0"))
        cboVol.Items.Add("  " & Format(1.5, "0.0"))
        cboVol.Items.Add("  " & Format(2, "0.0"))
        cboVol.Items.Add("  " & Format(2.5, "0.0"))
        cboVol.Items.Add("  " & Format(3, "0.0"))
        cboVol.Items.Add("  " & Format(3.5, "0.0"))
        cboVol.Items.Add("  " & Format(4, "0.0"))
        cboVol.Items.Add("  " & Format(4.5, "0.0"))
        cboVol.Items.Add("  " & Format(5, "0.0"))
        cboVol.Items.Add("  " & Format(5.5, "0.0"))
        cboVol.Items.Add("  " & Format(6, "0.0"))


        ' Energy choices for each ignition source. Get_IE turns these texts into numbers, and
        ' Show_CboSource compares them with stored IE values.
        CboChem.Items.Clear()
        CboChem.Items.Add("  10k")
        CboChem.Items.Add("  5k")
        CboChem.Items.Add("  2.5k")
        CboChem.Items.Add("  2k")
        CboChem.Items.Add("  1k")

        CboWire.Items.Clear()
        CboWire.Items.Add("  2.5k")
        CboWire.Items.Add("  2k")
        CboWire.Items.Add("  1k")
        CboWire.Items.Add("  300")
        CboWire.Items.Add("  100")

        CboCond.Items.Clear()
        CboCond.Items.Add("  1")
        CboCond.Items.Add("  300m")
        CboCond.Items.Add("  100m")
        CboCond.Items.Add("  30m")
        CboCond.Items.Add("  10m")
        CboCond.Items.Add("  3m")
        CboCond.Items.Add("  1m")

        ' The entry order fixes the mapping between list position and IgnSource code used in Load
        ' and CboSource_SelectionChangeCommitted. Only the label of the chemical entry depends on
        ' the igniters setting.
        CboSource.Items.Clear()
        CboSource.Items.Add("  -")
        If igniters.ToLowerInvariant.Contains("sobbe") Then
            CboSource.Items.Add("  SOBBE  chemical igniter")
        ElseIf igniters.ToLowerInvariant.Contains("simex") Then
            CboSource.Items.Add("  SIMEX  chemical igniter")
        ElseIf igniters.Trim = "" Then
            CboSource.Items.Add("  chemical igniter")
        Else
            CboSource.Items.Add("  " & Kequipm.igniters)
        End If
        CboSource.Items.Add("  EXIS  exploding wire")
        CboSource.Items.Add("  Permanent spark")
        CboSource.Items.Add("  Condenser discharge")

        ' cboXpar offers 0 to 21, but Get_new_parameters checks the chosen value against
        ' Kproc(fs).XParMax.
        cboXpar.Items.Clear()
        cboXpar.Items.Add("  0")
        cboXpar.Items.Add("  1")
        cboXpar.Items.Add("  2")
        cboXpar.Items.Add("  3")
        cboXpar.Items.Add("  4")
        cboXpar.Items.Add("  5")
        cboXpar.Items.Add("  6")
        cboXpar.Items.Add("  7")
        cboXpar.Items.Add("  8")
        cboXpar.Items.Add("  9")
        cboXpar.Items.Add("  10")
        cboXpar.Items.Add("  11")
        cboXpar.Items.Add("  12")
        cboXpar.Items.Add("  13")
        cboXpar.Items.Add("  14")
        cboXpar.Items.Add("  15")
        cboXpar.Items.Add("  16")
        cboXpar.Items.Add("  17")
        cboXpar.Items.Add("  18")
        cboXpar.Items.Add("  19")
        cboXpar.Items.Add("  20")
        cboXpar.Items.Add("  21")


        ' German tooltips are set only when HelpLang is 1.
        If HelpLang = 1 Then
            ToolTip1.SetToolTip(cbog20, " Konzentration für 20-l-Apparatur ")
            ToolTip1.SetToolTip(cbogm3, " Konzentration normalisiert auf 1m3-Behälter ")
            ToolTip1.SetToolTip(cboTv, " Zündverzögerungszeit ")
            ToolTip1.SetToolTip(cboVol, " Gas Konzentration")
            ToolTip1.SetToolTip(txt_Tu, " Behälter-Temperatur ")
            ToolTip1.SetToolTip(txt_Pu, " Umgebungsdruck ")
            ToolTip1.SetToolTip(cmdStart, " Start  (Eingabe-Taste) ")
            ToolTip1.SetToolTip(cmdCancel, " Abbrechen  (Esc-Taste) ")
        End If


        ' ConcType 0 means a mass concentration in g/m3 and any other value means % V/V. The 20-l
        ' field appears only with Vessel 0.
        If Kproc(fs).ConcType = 0 Then
            lbn_conc.Text = "[g/m3]"
            If Vessel = 0 Then
                lbn_g20l.Visible = True
                cbog20.Visible = True
            Else
                lbn_g20l.Visible = False
                cbog20.Visible = False
            End If
            cbogm3.Visible = True
            cboVol.Visible = False
        Else
            lbn_conc.Text = "[% V/V]"
            cboVol.Visible = True
            cbogm3.Visible = False
            cbog20.Visible = False
            lbn_g20l.Visible = False
        End If
        ' XParMax 0 means the process has no extra parameter, so its controls are hidden.
        ' Otherwise the label shows the parameter's name and unit.
        If Kproc(fs).XParMax = 0 Then
            lbn_Xpar.Visible = False
            cboXpar.Visible = False
        Else
            Dim ustring As String
            ustring = Kproc(fs).XParName.Trim & " ["
            ustring = ustring & Kproc(fs).XParUnit.Trim & "]"
            lbn_Xpar.Text = ustring
            lbn_Xpar.Visible = True
            cboXpar.Visible = True
        End If

        Simex = igniters.ToUpperInvariant.Contains("SIMEX")

        ' The delay-time presets depend on the vessel type; 0 is always offered.
        cboTv.Items.Clear()
        cboTv.Items.Add("  0")
        If Vessel = 0 Then
            cboTv.Items.Add("  60")
            cboTv.Items.Add("  120")
        Else
            cboTv.Items.Add("  550")
            cboTv.Items.Add("  600")
            cboTv.Items.Add("  1200")
        End If


        ' Prefill from the earlier valid test oi: series, delay time, concentration and extra
        ' parameter.
        If Ktests(oi).valid Then
            cboSeries.SelectedIndex = Ktests(oi).SerieNo - 1
            cboTv.Text = "  " & Ktests(oi).tvSet

            If Kproc(fs).ConcType = 0 Then
                ' Look for the stored concentration among the cbogm3 entries so both concentration
                ' lists can be selected by one index. When nothing matches, the loop leaves i at
                ' Items.Count, the value is written as text, and cbog20 gets Conc / 50.
                Dim i As Integer
                For i = 0 To cbogm3.Items.Count - 1
                    If cbogm3.Items(i).ToString.Trim = CStr(Ktests(oi).Conc) Then
                        i = i + 1 : Exit For
                    End If
                Next i
                If i < cbogm3.Items.Count Then
                    cbogm3.SelectedIndex = i
                    cbog20.SelectedIndex = i
                Else
                    cbogm3.Text = "  " & Ktests(oi).Conc
                    cbog20.Text = "  " & Ktests(oi).Conc / 50.0!
                End If
            Else
                cboVol.Text = "  " & Ktests(oi).Conc
            End If
            If Kproc(fs).XParMax > 0 Then cboXpar.Text = "  " & Ktests(oi).XPar

            ' Ignition source, energy and ambient conditions carry over from the earlier test into
            ' the new slot.
            Ktests(ni).IgnSource = Ktests(oi).IgnSource
            Ktests(ni).IE = Ktests(oi).IE
            Ktests(ni).Pu = Ktests(oi).Pu
            Ktests(ni).Tu = Ktests(oi).Tu

        Else

            ' Without a valid earlier test, the defaults come from the process record.
            cboSeries.SelectedIndex = 0
            cboTv.Text = "  " & Kproc(fs).tvSet

            If Kproc(fs).ConcType = 0 Then
                cbogm3.Text = "  " & Kproc(fs).Conc
                cbog20.Text = "  " & Kproc(fs).Conc / 50.0!
            Else
                cboVol.Text = "  " & Kproc(fs).Conc
            End If
            If Kproc(fs).XParMax > 0 Then cboXpar.Text = "  " & Kproc(fs).XPar

            Ktests(ni).IgnSource = Kproc(fs).IgnSource
            Ktests(ni).IE = Kproc(fs).IE
            Ktests(ni).Pu = Kproc(fs).Pu
            Ktests(ni).Tu = Kproc(fs).Tu

        End If

        ' Shows the energy control of the carried-over source and selects its stored energy.
        Call Show_CboSource(Ktests(ni).IgnSource, Ktests(ni).IE)

        ' Translate the stored IgnSource code into a CboSource position: 1 goes to 1, 4 to 2, 3 to
        ' 3, 2 to 4, and any other code to "-".
        Select Case Ktests(ni).IgnSource
            Case Is = 1
                CboSource.SelectedIndex = 1
            Case Is = 4
                CboSource.SelectedIndex = 2
            Case Is = 3
                CboSource.SelectedIndex = 3
            Case Is = 2
                CboSource.SelectedIndex = 4
            Case Else
                CboSource.SelectedIndex = 0
        End Select

        If Vessel = 0 Then
            txt_Tu.Visible = False
            txt_Pu.Visible = False
            lbn_Tu.Visible = False
            lbn_Pu.Visible = False
        Else
            txt_Tu.Visible = True
            txt_Pu.Visible = True
            txt_Tu.Enabled = True
            txt_Pu.Enabled = True
            lbn_Tu.Visible = True
            lbn_Pu.Visible = True
            ' Zero ambient values default to 1013 and 20, inside the ranges that
            ' Get_new_parameters accepts for Pu (mbar) and Tu (°C).
            If Ktests(ni).Pu = 0 Then Ktests(ni).Pu = 1013
            If Ktests(ni).Tu = 0 Then Ktests(ni).Tu = 20
            txt_Pu.Text = Ktests(ni).Pu
            txt_Tu.Text = Ktests(ni).Tu
        End If

        ' Without sensors the sequence starts by polling the trigger status (step 0). With sensors
        ' it first reads the sensor type and calibration from step -9 on.
        If Sensor = 0 Then
            lb_P1.Visible = False
            lb_P2.Visible = False
            lbn_P1.Visible = False
            lbn_P2.Visible = False
            NextStep = 0
        Else
            lb_P1.Text = ""
            lb_P2.Text = ""
            lb_P1.Visible = True
            lb_P2.Visible = True
            lbn_P1.Visible = True
            lbn_P2.Visible = True
            NextStep = -9
        End If

        cboSeries.Enabled = True
        cboXpar.Enabled = True
        cbogm3.Enabled = True
        cbog20.Enabled = True
        cboVol.Enabled = True
        txt_Pu.Enabled = True
        txt_Tu.Enabled = True
        cboTv.Enabled = True

        Call Show_CboSource(Ktests(ni).IgnSource, Ktests(ni).IE)

        ' Status -1 shows no message and only cmdCancel until the first poll reports the trigger
        ' state.
        NextStatus = -1
        Call Show_Status()
        If Kproc(fs).ConcType = 0 Then
            cbogm3.Focus()
        Else
            cboVol.Focus()
        End If
        Tcnt = 0
        ' In simulation, send the start values that the calibration and status steps will read.
        If commState = 0 Then
            Call Sim_Next()
        End If

        ' From here on, the change handlers react to user edits.
        FormLoaded = True

    End Sub
    ''' <summary>
    ''' Shows the one energy control for source code sSource (0 none, 1 chemical, 2 condenser, 3
    ''' permanent, 4 wire) and selects the entry whose Get_IE value equals iIE exactly. Without a
    ''' match it selects the first entry, except for the wire list, which gets its second entry.
    ''' Sources 0 and 3 use fixed labels and select nothing.
    ''' </summary>
    Private Sub Show_CboSource(ByVal sSource As Short, ByVal iIE As Single)
        Dim bFound As Boolean = False

        IE_none.Visible = sSource = 0
        CboChem.Visible = sSource = 1
        CboCond.Visible = sSource = 2
        CboWire.Visible = sSource = 4
        IE_Perm.Visible = sSource = 3

        Dim i As Integer
        Select Case sSource
            Case 1
                For i = 0 To CboChem.Items.Count - 1
                    If Get_IE(CboChem.Items(i).ToString) = iIE Then
                        CboChem.SelectedIndex = i
                        bFound = True : Exit For
                    End If
                Next i
                If Not bFound Then CboChem.SelectedIndex = 0
            Case 2
                For i = 0 To CboCond.Items.Count - 1
                    If Get_IE(CboCond.Items(i).ToString) = iIE Then
                        CboCond.SelectedIndex = i
                        bFound = True : Exit For
                    End If
                Next i
                If Not bFound Then CboCond.SelectedIndex = 0
            Case 4
                For i = 0 To CboWire.Items.Count - 1
                    If Get_IE(CboWire.Items(i).ToString) = iIE Then
                        CboWire.SelectedIndex = i
                        bFound = True : Exit For
                    End If
                Next i
                If Not bFound Then CboWire.SelectedIndex = 1
        End Select
    End Sub

    Private Sub CboSource_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboSource.SelectionChangeCommitted

        ' Ignores the selection events raised while Load is filling the form.
        If Not FormLoaded Then Exit Sub

        Dim iIgn As Short
        Dim rIE As Single

        ' rIE keeps the energy the slot held before this change.
        iIgn = Ktests(ni).IgnSource
        rIE = Ktests(ni).IE

        ' Translate the list position back to an IgnSource code, the inverse of the Select in
        ' Load.
        Select Case CboSource.SelectedIndex
            Case 0
                iIgn = 0
            Case 1
                iIgn = 1
            Case 2
                iIgn = 4
            Case 4
                iIgn = 2
            Case 3
                iIgn = 3
        End Select

        ' Switches the visible energy control, selecting it with the energy still stored in the
        ' slot.
        Call Show_CboSource(iIgn, Ktests(ni).IE)

        Ktests(ni).IgnSource = iIgn
        ' If the previous energy differs from the process default, the slot takes the default
        ' energy. Whenever that changes the value, CboChem is given the matching text.
        If rIE <> Kproc(fs).IE Then Ktests(ni).IE = Kproc(fs).IE
        If rIE <> Ktests(ni).IE Then CboChem.Text = "  " & Get_IE_string(Ktests(ni).IE)

    End Sub
	
	''' <summary>
	''' Commits the new slot when step 61 marked it valid. ni becomes the current test and the last
	''' counted test, the process's test count and active test advance, and evaluation, scaling,
	''' info check, audit entry and key-file update run for it. The audit call differs only in its
	''' second code: 301 in simulation, 300 live. NextFlag tells the caller whether a test was
	''' added, and psw is restored in either case.
	''' </summary>
	Private Sub K_NEXT_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        If Ktests(ni).valid Then

            ti = ni 'make the next current
            Kglobal.TestCnt = ni ' as the ni-test is filled we increment TestCnt

            Kproc(fs).TestCnt = Kproc(fs).TestCnt + 1
            Kproc(fs).TestAct = ti
            Call Curve_Evaluation(ti)
            Call Failure_Evaluation(ti)

            Call Scaling(ti)

            Call Check_Info()

            If commState = 0 Then
                Call Write_AuditEvent(130, 301, 57, ti, fs, False)
            Else
                Call Write_AuditEvent(130, 300, 57, ti, fs, False)
            End If
            Call KeyFile_Update(True, True, True, True, False, False, Kglobal.last_audit, ti, True)
            Call Refresh_Audit(False)
            NextFlag = True

        Else
            NextFlag = False
        End If
        FormLoaded = False
        psw = prev_psw

    End Sub

    ''' <summary>
    ''' Escape and Enter act only when their button is visible, so the keys follow the same states
    ''' that Show_Status sets.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal kea As System.Windows.Forms.KeyEventArgs)
        Select Case kea.KeyCode
            Case Keys.Escape
                If cmdCancel.Visible Then Call cmdCancel_Click(cmdCancel, New System.EventArgs())
            Case Keys.Enter
                If cmdStart.Visible Then Call cmdStart_Click(cmdStart, New System.EventArgs())
        End Select
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then validates the inputs into Ktests(ni). In simulation it also
    ''' fills the slot with a simulated curve before stamping the test's metadata. Setting NextStep
    ''' to 1 starts the run at the next Trigger event.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click

        If MsgBox("Start test", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "TELTEFEN 7.1") <> MsgBoxResult.Ok Then Exit Sub

        If Not Get_new_parameters() Then Exit Sub

        If commState = 0 Then

            ' With Vessel 1, one curve is used. Otherwise the process type picks the curve, and
            ' for types 100 to 130 and 300 a zero concentration gets its own curve.
            Select Case Vessel

                Case 1
                    Call Adapt_simulated_curve(4)

                Case Else

                    Select Case Kproc(fs).Ptype

                        Case 100, 110, 120, 130, 300
                            If Ktests(ni).Conc = 0 Then
                                Call Adapt_simulated_curve(1)
                            Else
                                Call Adapt_simulated_curve(2)
                            End If

                        Case 200, 210, 220, 230
                            Call Adapt_simulated_curve(3)

                        Case Else
                            Call Adapt_simulated_curve(0)

                    End Select

            End Select


        End If

        'look for test user
        Dim iUser As Integer
        ' Find the logged-in user among the first ten Kuser entries by substring match. Without a
        ' match, myUser_index keeps its previous value.
        For iUser = 0 To 9
            If Kuser(iUser).username.Contains(myUser.username) Then
                myUser_index = iUser
                Exit For
            End If
        Next iUser

        ' The slot stays invalid during the run, so closing early discards it.
        Ktests(ni).valid = False
        Ktests(ni).Proc_No = fs
        Ktests(ni).with_curve = False
        Ktests(ni).modified = False
        Ktests(ni).Calculation = True
        Ktests(ni).user_index = myUser_index
        Ktests(ni).ConcType = Kproc(fs).ConcType
        Ktests(ni).XParType = Kproc(fs).XParType
        Ktests(ni).XParMax = Kproc(fs).XParMax

        ' Evaluation values above 2 are reset to 0.
        If Ktests(ni).Evaluation > 2 Then Ktests(ni).Evaluation = 0

        ' Lock the inputs. cmdCancel_Click reads cboSeries.Enabled to tell whether a run has
        ' started.
        cboSeries.Enabled = False
        cboXpar.Enabled = False
        cbogm3.Enabled = False
        cbog20.Enabled = False
        cboVol.Enabled = False
        txt_Pu.Enabled = False
        txt_Tu.Enabled = False
        cboTv.Enabled = False

        NextStep = 1
    End Sub
    ''' <summary>
    ''' Reads and range-checks each input into Ktests(ni), stopping at the first failure with a
    ''' message and returning the default False. It returns True only when every check passes.
    ''' Fields written before a failing check stay written.
    ''' </summary>
    Private Function Get_new_parameters() As Boolean
        Dim IE As Single
        Dim IgnSource As Short
        Dim sMax As String
        Dim bOK As Boolean = False

        Ktests(ni).comment = ""
        Ktests(ni).SerieNo = GetShort(cboSeries.Text)
        ' Series numbers outside 1 to 9 are rejected, matching the nine entries of cboSeries.
        If Ktests(ni).SerieNo < 1 Or 9 < Ktests(ni).SerieNo Then
            MsgBox("1 <= series <= 9  ", MsgBoxStyle.Information, "Check:")
            Exit Function
        End If
        Ktests(ni).tvSet = GetSingle(cboTv.Text)
        If Ktests(ni).tvSet < 0 Or Ktests(ni).tvSet > 1200 Then
            MsgBox("0 <= tv set <= 1200 ms  ", MsgBoxStyle.Information, "Check:")
            Exit Function
        End If

        ' Show_CboSource leaves at most one of these five controls visible, so at most one line
        ' sets IE. With none visible, IE and IgnSource stay 0.
        If CboChem.Visible Then IE = Get_IE(CboChem.Text)
        If CboWire.Visible Then IE = Get_IE(CboWire.Text)
        If CboCond.Visible Then IE = Get_IE(CboCond.Text)
        If IE_Perm.Visible Then IE = Get_IE(IE_Perm.Text)
        If IE_none.Visible Then IE = Get_IE(IE_none.Text)

        If IE < 0 Or IE > 10000 Then
            MsgBox("0 <= IE <= 10kJ  ", MsgBoxStyle.Information, "Check:")
            Exit Function
        End If

        ' The same visibility decides the source code: chemical 1, wire 4, condenser 2, permanent
        ' 3, none 0.
        If CboChem.Visible Then IgnSource = 1
        If CboWire.Visible Then IgnSource = 4
        If CboCond.Visible Then IgnSource = 2
        If IE_Perm.Visible Then IgnSource = 3
        If IE_none.Visible Then IgnSource = 0

        Ktests(ni).IgnSource = IgnSource
        Ktests(ni).IE = IE

        ' The concentration limit depends on the unit: 9999 for g/m3 and 999 for % V/V.
        If Kproc(fs).ConcType = 0 Then
            Ktests(ni).Conc = GetSingle(cbogm3.Text)
            If Ktests(ni).Conc < 0 Or Ktests(ni).Conc > 9999 Then
                MsgBox("0 <= conc. <= 9999 g/m3  ", MsgBoxStyle.Information, "Check:")
                Exit Function
            End If
        Else
            Ktests(ni).Conc = GetSingle(cboVol.Text)
            If Ktests(ni).Conc < 0 Or Ktests(ni).Conc > 999 Then
                MsgBox("0 <= conc. <= 999 % V/V  ", MsgBoxStyle.Information, "Check:")
                Exit Function
            End If
        End If

        ' The extra parameter is checked only when the process defines one, against 0 to XParMax.
        If Kproc(fs).XParMax > 0 Then
            Ktests(ni).XPar = GetSingle(cboXpar.Text)
            If Ktests(ni).XPar < 0 Or Ktests(ni).XPar > Kproc(fs).XParMax Then
                sMax = CStr(Kproc(fs).XParMax)
                MsgBox("0 <= XPar <= " & sMax & "  ", MsgBoxStyle.Information, "Check:")
                Exit Function
            End If
        End If

        ' Ambient pressure and temperature are read only for Vessel 1. A change from the last used
        ' value is stored in Last_Pu or Last_Tu and flagged in USER_modified.
        If Vessel = 1 Then
            Ktests(ni).Pu = GetSingle(txt_Pu.Text)
            If Ktests(ni).Pu < 0 Or Ktests(ni).Pu > 2000 Then
                MsgBox("0 <= Pu <= 2000 mbar  ", MsgBoxStyle.Information, "Check:")
                Exit Function
            End If
            If Last_Pu <> Ktests(ni).Pu Then
                Last_Pu = Ktests(ni).Pu
                USER_modified = True
            End If

            Ktests(ni).Tu = GetSingle(txt_Tu.Text)
            If Ktests(ni).Tu < 0 Or Ktests(ni).Tu > 300 Then
                MsgBox("0 <= Tu <= 300°C  ", MsgBoxStyle.Information, "Check:")
                Exit Function
            End If
            If Last_Tu <> Ktests(ni).Tu Then
                Last_Tu = Ktests(ni).Tu
                USER_modified = True
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Before the run starts (inputs enabled) it closes without asking; during a run it asks first.
    ''' Either way the slot is invalidated, so FormClosing adds no test.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        If cboSeries.Enabled Then
            Ktests(ni).valid = False
            Call Next_Exit()
            Me.Close()
        Else
            If MsgBox("Cancel this test", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "TELTEFEN 7.1") = MsgBoxResult.Yes Then
                Ktests(ni).valid = False
                Call Next_Exit()
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the two concentration fields in step while the user types: g/m3 = 50 × the 20-l value,
    ''' so 2.5 gives 125. Only the focused control pushes its value, so the update of the other
    ''' field does not echo back.
    ''' </summary>
    Private Sub Cbog20_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbog20.TextChanged
        If Not FormLoaded Then Exit Sub
        If cbog20.Focused Then cbogm3.Text = "  " & 50.0 * GetDouble(cbog20.Text)

    End Sub
    Private Sub Cbogm3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbogm3.TextChanged
        If Not FormLoaded Then Exit Sub
        If cbogm3.Focused Then cbog20.Text = "  " & GetDouble(cbogm3.Text) / 50.0

    End Sub
    ''' <summary>
    ''' Ends the run view: clears the message and icons and leaves only cmdCancel visible before the
    ''' form closes.
    ''' </summary>
    Private Sub Next_Exit()
        NextStep = -1
        NextStatus = 0
        lb_Msg.Text = "" : lb_Msg.BackColor = gradientEnd : lb_Msg.ForeColor = black
        pic_no_connection.Visible = False
        pic_ignition.Visible = False
        pic_attention.Visible = False
        pic_question.Visible = False
        cmdCancel.Visible = True
        cmdStart.Visible = False
    End Sub

    ''' <summary>
    ''' Performs one step of the sequence per BackColor change of Trigger, and only when commState
    ''' is 0 (simulation) or 2. Each step makes one GetVar or SendVar exchange addressed by vx and
    ''' n, with the value in vw. comm = 1 means success, and NextStep advances only on success, so a
    ''' failed exchange repeats the same step next time. Afterwards the progress bar is updated,
    ''' lost communication is tracked, and a successful step 61 closes the form.
    ''' </summary>
    Private Sub Trigger_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trigger.BackColorChanged

        Dim Succeeded As Boolean
        Dim b As Double

        Succeeded = False

        ' A failing statement inside a step is skipped and the step's condition on comm decides
        ' what happens next.
        On Error Resume Next

        If commState = 2 Or commState = 0 Then

            Select Case NextStep

                ' The sensor type must read 3. Otherwise the sequence moves to step -12, which no
                ' case handles, so it stays stopped with the error shown.
                Case -9
                    vx = "L" : n = 1 : Call GetVar() ' read sensor-type
                    If comm = 1 Then
                        If vw = 3 Then
                            NextStep = -8
                        Else
                            ErrText = "Sensors not adjusted !"
                            NextStatus = 7
                            Call Show_Status()
                            NextStep = -12
                        End If
                    End If

                Case -8
                    ' Steps -8 to -3 read the two reference pressures PA0 and PA1 and each
                    ' sensor's raw reading at both (A0_x and A1_x).
                    vx = "L" : n = 2 : Call GetVar() ' read sensor-calibration parameters
                    If comm = 1 Then PA0 = vw : NextStep = -7

                Case -7
                    vx = "L" : n = 3 : Call GetVar() ' read sensor-calibration parameters
                    If comm = 1 Then A0_1 = vw : NextStep = -6

                Case -6
                    vx = "L" : n = 4 : Call GetVar() ' read sensor-calibration parameters
                    If comm = 1 Then A0_2 = vw : NextStep = -5

                Case -5
                    vx = "L" : n = 5 : Call GetVar() ' read sensor-calibration parameters
                    If comm = 1 Then PA1 = vw : NextStep = -4

                Case -4
                    vx = "L" : n = 6 : Call GetVar() ' read sensor-calibration parameters
                    If comm = 1 Then A1_1 = vw : NextStep = -3

                Case -3
                    vx = "L" : n = 7 : Call GetVar() ' read sensor-calibration parameters
                    If comm = 1 Then
                        A1_2 = vw
                        ' Raw readings less than 10 counts apart give no usable slope, so the
                        ' sequence stops with an error.
                        If Math.Abs(A1_1 - A0_1) < 10 Or Math.Abs(A1_2 - A0_2) < 10 Then
                            ErrText = "Adjustment of sensors ?"
                            NextStatus = 7 : Call Show_Status()
                            NextStep = -12
                        Else
                            ' Linear calibration per sensor: G is the pressure span over ten times
                            ' the raw span, and O is the offset, so G * raw + O gives the
                            ' pressure. With PA0 1000, PA1 10000, A0 2148 and A1 3048 (the values
                            ' Sim_Next sends), G = 9000 / 9000 = 1 and O = 100 − 2148 = −2048.
                            G1 = (PA1 - PA0) / (10.0! * (A1_1 - A0_1))
                            G2 = (PA1 - PA0) / (10.0! * (A1_2 - A0_2))
                            O1 = PA0 / 10.0! - G1 * A0_1
                            O2 = PA0 / 10.0! - G2 * A0_2
                            NextStep = -2
                        End If
                    End If

                Case -2
                    vx = "W" : n = 1 : Call GetVar() ' read last pressure-reading-sensor 1
                    If comm = 1 Then
                        ' The raw reading is shifted by 2048 before calibration. The simulated
                        ' value 2147 to 2149, with the example calibration, gives Px 99 to 101 and
                        ' a displayed 0.99 to 1.01.
                        vw = vw + 2048
                        If commState = 0 Then
                            vw = 2147 + 2 * Rnd()
                        End If
                        Px = G1 * vw + O1
                        lb_P1.Text = Format(Px / 100.0!, "#0.00") : NextStep = -1
                    End If

                Case -1
                    vx = "W" : n = 2 : Call GetVar() ' read last pressure-reading sensor 2
                    If comm = 1 Then
                        vw = vw + 2048
                        If commState = 0 Then
                            vw = 2148 + 2 * Rnd()
                        End If
                        Px = G2 * vw + O2
                        lb_P2.Text = Format(Px / 100.0!, "#0.00") : NextStep = 0
                    End If

                ' Bit 0 of the status word: 1 means the trigger is free (status 2, cmdStart shown)
                ' and 0 gives status 1. The status is redrawn only when it changes. With sensors,
                ' the loop goes through -2 and -1 to refresh the live pressures.
                Case 0 'Read status
                    vx = "I" : n = 0 : Call GetVar()
                    If comm = 1 Then
                        If commState = 0 Then vw = 1 'simulation
                        If (vw And 1) = 1 Then
                            If NextStatus <> 2 Then NextStatus = 2 : Call Show_Status() ' Bit 0 = 1 : trigger free
                        Else
                            If NextStatus <> 1 Then NextStatus = 1 : Call Show_Status() ' Bit 0 = 0 : trigger open
                        End If
                        If Sensor = 1 Then
                            NextStep = -2 ' update monitor watch
                        End If
                    Else
                        ' No answer to the poll shows status 0 (no connection).
                        If NextStatus <> 0 Then NextStatus = 0 : Call Show_Status()
                    End If

                ' The timer value is 5 counts per ms of tvSet, so 60 ms gives 300. With the Simex
                ' flag and exactly 300, 25 counts are added (325), and tv_adjusted records it.
                Case 1
                    NextStatus = 3 : Call Show_Status()
                    Call Beep() : vw = 5 * CInt(Ktests(ni).tvSet)
                    If Simex And vw = 300 Then
                        tv_adjusted = True
                        vw = vw + 25
                    Else
                        tv_adjusted = False
                    End If
                    vx = "T" : n = 0 : Call SendVar() : If comm = 1 Then NextStep = 2

                Case 2
                    ' Sends the test-pressure command (1 for Vessel 0, otherwise 21) and sets a
                    ' deadline 2 s ahead in simulation or 11.5 s live. Step 3 waits for it.
                    If Vessel = 0 Then vw = 1 Else vw = 21
                    vx = "K" : n = 0 : Call SendVar() ' test pressure
                    If comm = 1 Then
                        txs = Now.Ticks
                        If commState = 0 Then txe = RealTime(2.0#) Else txe = RealTime(11.5#)
                        NextStep = 3
                    End If

                Case 3
                    If Now.Ticks > txe Then NextStep = 4

                Case 4
                    ' Wait until the K value reads back 0; simulation forces 0.
                    vx = "K" : n = 0 : Call GetVar() : If commState = 0 Then vw = 0
                    If comm = 1 And vw = 0 Then NextStep = 5 : Beep()

                Case 5
                    ' Status 4, with a second command (2 for Vessel 0, otherwise 22) and a
                    ' deadline of 2 s simulated, or 7 s or 14 s live depending on the vessel.
                    NextStatus = 4 : Call Show_Status()
                    txs = Now.Ticks
                    If Vessel = 0 Then
                        If commState = 0 Then
                            txe = RealTime(2.0#)
                        Else
                            txe = RealTime(7.0#)   'wait time for closing weir au1 [s]
                        End If
                        vx = "K" : n = 0 : vw = 2 : Call SendVar()
                    Else
                        If commState = 0 Then
                            txe = RealTime(2.0#)
                        Else
                            txe = RealTime(14.0#)   'wait time for closing weir au1 [s]
                        End If
                        vx = "K" : n = 0 : vw = 22 : Call SendVar()
                    End If

                    If comm = 1 Then NextStep = 6

                Case 6
                    If System.DateTime.Now.Ticks > txe Then NextStep = 7

                Case 7
                    ' Only Vessel 0 with S0 equal to 2000 takes the re-calculation branch (steps 8
                    ' and 9). Every other case goes straight to data transfer, whatever comm
                    ' reports.
                    vx = "S" : n = 0 : Call GetVar()
                    If Vessel = 0 Then
                        If vw = 2000 Then NextStep = 8 Else NextStep = 10
                    Else
                        NextStep = 10
                    End If

                Case 8
                    NextStatus = 5 : Call Show_Status()
                    txs = Now.Ticks
                    If commState = 0 Then txe = RealTime(2.0#) Else txe = RealTime(14.0#)
                    vx = "K" : n = 0 : vw = 8 : Call SendVar()
                    If comm = 1 Then NextStep = 9

                Case 9
                    If Now.Ticks > txe Then NextStep = 10

                Case 10
                    NextStatus = 6 : Call Show_Status()
                    ' Simulation skips the result reads because Adapt_simulated_curve has already
                    ' filled the slot.
                    If commState = 0 Then
                        NextStep = 40
                    Else
                        NextStep = 11
                    End If

                Case 11
                    vx = "S" : n = 0 : Call GetVar()
                    ' The resolution stored is twice the S0 value. Adjustments derives tcorr and
                    ' tmax from it.
                    If comm = 1 Then Ktests(ni).Resolution = 2 * vw : NextStep = 12

                Case 12
                    vx = "S" : n = 3 : Call GetVar()
                    If comm = 1 Then packet_offset = vw : NextStep = 13

                Case 13
                    ' Times arrive in counts of 5 per ms and are divided by 5, matching step 1:
                    ' 300 becomes 60.
                    vx = "T" : n = 1 : Call GetVar()
                    If comm = 1 Then Ktests(ni).C1_td = vw / 5.0! : NextStep = 14

                Case 14
                    vx = "T" : n = 2 : Call GetVar()
                    If comm = 1 Then Ktests(ni).C2_td = vw / 5.0! : NextStep = 15

                Case 15
                    vx = "T" : n = 3 : Call GetVar()
                    If comm = 1 Then
                        ' Remove the 25 counts added in step 1: with tv_adjusted, 325 becomes 300
                        ' and then tz = 60.
                        If tv_adjusted And vw >= 275 Then vw = vw - 25
                        Ktests(ni).tz = vw / 5.0! : NextStep = 16
                    End If
                    prg_Wait.Value = 1

                Case 16
                    ' Pressures are divided by 100. With sensors, they are first multiplied by the
                    ' channel gain, without the offset that steps 22 and 23 add.
                    vx = "P" : n = 1 : Call GetVar()
                    If comm = 1 Then
                        If Sensor = 1 Then vw = G1 * vw
                        Ktests(ni).C1_Pex = vw / 100.0! : NextStep = 17
                    End If

                Case 17
                    vx = "P" : n = 2 : Call GetVar()
                    If comm = 1 Then
                        If Sensor = 1 Then vw = G2 * vw
                        Ktests(ni).C2_Pex = vw / 100.0! : NextStep = 18
                    End If

                Case 18
                    vx = "Q" : n = 1 : Call GetVar()
                    If comm = 1 Then Ktests(ni).C1_tp = vw / 5.0! : NextStep = 19

                Case 19
                    vx = "Q" : n = 2 : Call GetVar()
                    If comm = 1 Then Ktests(ni).C2_tp = vw / 5.0! : NextStep = 20

                Case 20
                    vx = "G" : n = 1 : Call GetVar()
                    If comm = 1 Then
                        If Sensor = 1 Then vw = G1 * vw
                        Ktests(ni).C1_Pa = vw / 100.0! : NextStep = 21
                    End If

                Case 21
                    vx = "G" : n = 2 : Call GetVar()
                    If comm = 1 Then
                        If Sensor = 1 Then vw = G2 * vw
                        Ktests(ni).C2_Pa = vw / 100.0! : NextStep = 22
                    End If
                    prg_Wait.Value = 2

                Case 22
                    vx = "H" : n = 1 : Call GetVar()
                    If comm = 1 Then
                        ' Pz keeps the uncalibrated value / 100, which transmission subtracts from
                        ' every curve point. With sensors, Pi gets the calibrated value using gain
                        ' and offset.
                        Ktests(ni).C1_Pz = vw / 100.0!
                        If Sensor = 1 Then
                            vw = G1 * vw + O1
                            Ktests(ni).C1_Pi = vw / 100.0!
                        End If
                        NextStep = 23
                    End If

                Case 23
                    vx = "H" : n = 2 : Call GetVar()
                    If comm = 1 Then
                        Ktests(ni).C2_Pz = vw / 100.0!
                        If Sensor = 1 Then
                            vw = G2 * vw + O2
                            Ktests(ni).C2_Pi = vw / 100.0!
                        End If
                        NextStep = 24
                    End If

                Case 24
                    vx = "H" : n = 0 : Call GetVar()
                    If comm = 1 Then
                        Ktests(ni).Pz = vw / 100.0!
                        NextStep = 25 ' sensor 1 and 2 seperately
                    End If
                    ' For Vessel 1, the zero levels come from Pa instead, with Pz the mean of both
                    ' channels. This runs regardless of comm.
                    If Vessel = 1 Then
                        Ktests(ni).Pz = Ktests(ni).C1_Pa / 2 + Ktests(ni).C2_Pa / 2
                        Ktests(ni).C1_Pz = Ktests(ni).C1_Pa
                        Ktests(ni).C2_Pz = Ktests(ni).C2_Pa
                    End If

                Case 25
                    vx = "R" : n = 0 : Call GetVar()
                    If comm = 1 Then
                        If Sensor = 1 Then vw = G1 * vw
                        Ktests(ni).C1_dPdta = vw : NextStep = 26
                    End If

                Case 26
                    vx = "R" : n = 1 : Call GetVar()
                    If comm = 1 Then
                        If Sensor = 1 Then vw = G2 * vw
                        Ktests(ni).C2_dPdta = vw : NextStep = 27
                    End If

                Case 27
                    vx = "R" : n = 2 : Call GetVar()
                    If comm = 1 Then
                        If Sensor = 1 Then vw = G1 * vw
                        Ktests(ni).C1_dPdtb = vw : NextStep = 28
                    End If

                Case 28
                    vx = "R" : n = 3 : Call GetVar()
                    If comm = 1 Then
                        If Sensor = 1 Then vw = G2 * vw
                        Ktests(ni).C2_dPdtb = vw : NextStep = 29
                    End If
                    prg_Wait.Value = 3

                Case 29
                    vx = "M" : n = 0 : Call GetVar()
                    If comm = 1 Then Ktests(ni).C1_wpxa = vw / 5.0! : NextStep = 30

                Case 30
                    vx = "M" : n = 1 : Call GetVar()
                    If comm = 1 Then Ktests(ni).C2_wpxa = vw / 5.0! : NextStep = 31

                Case 31
                    vx = "M" : n = 2 : Call GetVar()
                    If comm = 1 Then Ktests(ni).C1_wpxb = vw / 5.0! : NextStep = 32

                Case 32
                    vx = "M" : n = 3 : Call GetVar()
                    If comm = 1 Then Ktests(ni).C2_wpxb = vw / 5.0! : NextStep = 33

                Case 33
                    vx = "N" : n = 0 : Call GetVar()
                    If comm = 1 Then
                        If Sensor = 1 Then vw = G1 * vw
                        Ktests(ni).C1_wpya = vw / 100.0! : NextStep = 34
                    End If

                Case 34
                    vx = "N" : n = 1 : Call GetVar()
                    If comm = 1 Then
                        If Sensor = 1 Then vw = G2 * vw
                        Ktests(ni).C2_wpya = vw / 100.0! : NextStep = 35
                    End If

                Case 35
                    vx = "N" : n = 2 : Call GetVar()
                    If comm = 1 Then
                        If Sensor = 1 Then vw = G1 * vw
                        Ktests(ni).C1_wpyb = vw / 100.0! : NextStep = 36
                    End If

                Case 36
                    vx = "N" : n = 3 : Call GetVar()
                    If comm = 1 Then
                        If Sensor = 1 Then vw = G2 * vw
                        Ktests(ni).C2_wpyb = vw / 100.0! : NextStep = 37
                    End If

                Case 37
                    prg_Wait.Value = 4
                    ' All results are in, so the time corrections and plausibility limits can be
                    ' applied.
                    Call Adjustments()
                    NextStep = 40

                Case 40
                    ' Curve transfer starts with packet 0 and curve index 1.
                    PacketNo = 0 : cptr = 1 : NextStep = 41

                ' Twenty packets (steps 41 to 60) of 25 points each fill indices 1 to 500. The bar
                ' reaches 5 × 20 = 100.
                Case 41 To 60
                    Call Transmission_of_curves()
                    If comm = 1 Then
                        NextStep = NextStep + 1 : PacketNo = PacketNo + 1
                        prg_Wait.Value = 5 * PacketNo
                    End If

                Case 61 ' reset the system
                    ' Stores the sensor and vessel types in the equipment record and sends K = 0.
                    ' Only an acknowledged reset marks the slot valid and stamps it, and
                    ' FormClosing then commits it.
                    Kequipm.Sensor = Sensor
                    Kequipm.Vessel = Vessel
                    vx = "K" : n = 0 : vw = 0 : Call SendVar()
                    If comm = 1 Then
                        Ktests(ni).test_date = Now
                        Ktests(ni).valid = True ' next test
                        Ktests(ni).with_curve = True
                        Ktests(ni).comment = ""
                        Succeeded = True
                    End If

            End Select

            ' While FloodTimer is on, the bar shows the elapsed part of the wait in percent, so
            ' halfway between txs and txe gives 50. Values at or above Maximum are clamped.
            If FloodTimer Then
                If Now.Ticks < txe Then
                    b = 100.0# * (Now.Ticks - txs) / (txe - txs)
                    If b < prg_Wait.Maximum Then
                        prg_Wait.Value = CInt(b)
                    Else
                        prg_Wait.Value = prg_Wait.Maximum
                    End If
                End If
            End If

            ' The fifth consecutive comm = 3 in a running status saves the step and status and
            ' switches to status 0. Tcnt stops counting at 10.
            If comm = 3 Then
                If Tcnt < 10 Then
                    Tcnt = Tcnt + 1 ' count low-communication and increment status
                    If Tcnt = 5 And NextStatus > 0 Then
                        PrevStep = NextStep : PrevStatus = NextStatus
                        NextStep = 0 : NextStatus = 0
                        Call Show_Status()
                    End If
                End If
            Else
                ' Any other comm value resets the counter. If the display is in status 0, the
                ' saved step and status are restored.
                Tcnt = 0
                If NextStatus = 0 Then
                    NextStep = PrevStep : NextStatus = PrevStatus : Call Show_Status() 'return to normal status
                End If
            End If

        End If
        ' Completing step 61 closes the form, and FormClosing commits the valid slot.
        If Succeeded = True Then
            Call Next_Exit()
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Sends, under the names and indices that steps -9 to -3 read, sensor type 3, reference
    ''' pressures 1000 and 10000, and raw readings 2148 and 3048 for both sensors; with these, step
    ''' -3 yields gain 1 and offset −2048. It also sets status word I0 to 1 (trigger free) and G0 to
    ''' the vessel type.
    ''' </summary>
    Public Sub Sim_Next()
        vx = "L" : n = 0 : vw = Sensor : Call SendVar()
        vx = "L" : n = 1 : vw = 3 : Call SendVar()
        vx = "L" : n = 2 : vw = 1000 : Call SendVar()
        vx = "L" : n = 3 : vw = 2148 : Call SendVar()
        vx = "L" : n = 4 : vw = 2148 : Call SendVar()
        vx = "L" : n = 5 : vw = 10000 : Call SendVar()
        vx = "L" : n = 6 : vw = 3048 : Call SendVar()
        vx = "L" : n = 7 : vw = 3048 : Call SendVar()
        vx = "I" : n = 0 : vw = 1 : Call SendVar()

        vx = "G" : n = 0 : vw = Vessel : Call SendVar()

    End Sub


    ''' <summary>
    ''' Sets the message text and colors, the one visible icon, the progress bar, FloodTimer and
    ''' button visibility for NextStatus. cmdStart is visible only in status 2, and cmdCancel is
    ''' hidden only in status 3, so neither the button nor Escape can cancel during testing. Values
    ''' outside -1 to 7 change nothing.
    ''' </summary>
    Private Sub Show_Status()
        Select Case NextStatus
            Case Is = -1
                lb_Msg.Text = ""
                lb_Msg.BackColor = LMixGray : lb_Msg.ForeColor = Color.Black
                pic_no_connection.Visible = False
                pic_question.Visible = False
                pic_ignition.Visible = False
                pic_attention.Visible = False
                pic_wait.Visible = False
                pic_open.Visible = False
                prg_Wait.Visible = False
                FloodTimer = False
                cmdCancel.Visible = True
                cmdStart.Visible = False
            Case Is = 0
                lb_Msg.Text = "TELTEFEN not operating ?"
                lb_Msg.BackColor = LMixYellow : lb_Msg.ForeColor = Color.Black
                pic_question.Visible = False
                pic_ignition.Visible = False
                pic_attention.Visible = False
                pic_wait.Visible = False
                pic_open.Visible = False
                pic_no_connection.Visible = True
                prg_Wait.Visible = False
                FloodTimer = False
                cmdCancel.Visible = True
                cmdStart.Visible = False
            Case Is = 1
                lb_Msg.Text = "Safety switch open ?"
                lb_Msg.BackColor = LMixYellow : lb_Msg.ForeColor = Color.Black
                pic_no_connection.Visible = False
                pic_question.Visible = False
                pic_ignition.Visible = False
                pic_attention.Visible = False
                pic_wait.Visible = False
                pic_open.Visible = True
                prg_Wait.Visible = False
                FloodTimer = False
                cmdCancel.Visible = True
                cmdStart.Visible = False
            Case Is = 2
                lb_Msg.Text = "Start Test ?"
                lb_Msg.BackColor = LMixGray : lb_Msg.ForeColor = Color.Black
                pic_no_connection.Visible = False
                pic_ignition.Visible = False
                pic_attention.Visible = False
                pic_wait.Visible = False
                pic_open.Visible = False
                pic_question.Visible = True
                prg_Wait.Visible = False
                FloodTimer = False
                cmdCancel.Visible = True
                cmdStart.Visible = True
            Case Is = 3
                lb_Msg.Text = "Testing ..."
                lb_Msg.BackColor = gradientEnd : lb_Msg.ForeColor = white
                pic_no_connection.Visible = False
                pic_question.Visible = False
                pic_attention.Visible = False
                pic_wait.Visible = False
                pic_open.Visible = False
                pic_ignition.Visible = True
                ' Statuses 3 to 6 restart the bar from 0.
                prg_Wait.Value = 0
                prg_Wait.Visible = True
                FloodTimer = True
                cmdCancel.Visible = False
                cmdStart.Visible = False
            Case Is = 4
                lb_Msg.Text = "Calculation !"
                lb_Msg.BackColor = gradientEnd : lb_Msg.ForeColor = white
                pic_no_connection.Visible = False
                pic_question.Visible = False
                pic_ignition.Visible = False
                pic_attention.Visible = False
                pic_open.Visible = False
                pic_wait.Visible = True
                prg_Wait.Value = 0
                prg_Wait.Visible = True
                FloodTimer = True
                cmdCancel.Visible = True
                cmdStart.Visible = False
            Case Is = 5
                lb_Msg.Text = "Re-Calculation !"
                lb_Msg.BackColor = gradientEnd : lb_Msg.ForeColor = white
                pic_no_connection.Visible = False
                pic_question.Visible = False
                pic_ignition.Visible = False
                pic_attention.Visible = False
                pic_open.Visible = False
                pic_wait.Visible = True
                prg_Wait.Value = 0
                prg_Wait.Visible = True
                FloodTimer = True
                cmdCancel.Visible = True
                cmdStart.Visible = False
            Case Is = 6
                lb_Msg.Text = "Transmission of data"
                lb_Msg.BackColor = gradientEnd : lb_Msg.ForeColor = white
                pic_no_connection.Visible = False
                pic_question.Visible = False
                pic_ignition.Visible = False
                pic_attention.Visible = False
                pic_open.Visible = False
                pic_wait.Visible = True
                prg_Wait.Value = 0
                prg_Wait.Visible = True
                FloodTimer = False
                cmdCancel.Visible = True
                cmdStart.Visible = False
            Case Is = 7 ' Pressure test
                lb_Msg.Text = ErrText
                lb_Msg.BackColor = dred : lb_Msg.ForeColor = white
                pic_no_connection.Visible = False
                pic_question.Visible = False
                pic_ignition.Visible = False
                pic_wait.Visible = False
                pic_open.Visible = False
                pic_attention.Visible = True
                prg_Wait.Visible = False
                FloodTimer = False
                cmdCancel.Visible = True
                cmdStart.Visible = False
        End Select

    End Sub
    ''' <summary>
    ''' Turns the raw results into final values. It adds a resolution-based offset to each nonzero
    ''' time, clears ignition values when tvSet is 0 or tz is too late, and clears a channel whose
    ''' Pex is below 0.1. It then derives Pm, Pd, tz, tvEff and t1 per channel. Example: Resolution
    ''' 200 gives tcorr 0.2 and tmax 0.95 × 200 / 2 = 95, so a tz of 96 clears all results.
    ''' </summary>
    Private Sub Adjustments()
        tcorr = Ktests(ni).Resolution / 1000.0!

        ' A zero time means no event and stays 0.
        If Ktests(ni).tz > 0 Then Ktests(ni).tz = Ktests(ni).tz + tcorr
        If Ktests(ni).C1_td > 0 Then Ktests(ni).C1_td = Ktests(ni).C1_td + tcorr
        If Ktests(ni).C2_td > 0 Then Ktests(ni).C2_td = Ktests(ni).C2_td + tcorr
        If Ktests(ni).C1_tp > 0 Then Ktests(ni).C1_tp = Ktests(ni).C1_tp + tcorr
        If Ktests(ni).C2_tp > 0 Then Ktests(ni).C2_tp = Ktests(ni).C2_tp + tcorr
        If Ktests(ni).C1_wpxa > 0 Then Ktests(ni).C1_wpxa = Ktests(ni).C1_wpxa + tcorr
        If Ktests(ni).C2_wpxa > 0 Then Ktests(ni).C2_wpxa = Ktests(ni).C2_wpxa + tcorr
        If Ktests(ni).C1_wpxb > 0 Then Ktests(ni).C1_wpxb = Ktests(ni).C1_wpxb + tcorr
        If Ktests(ni).C2_wpxb > 0 Then Ktests(ni).C2_wpxb = Ktests(ni).C2_wpxb + tcorr


        ' Delay 0 keeps the pressures but drops every ignition time.
        If Ktests(ni).tvSet = 0 Then ' last curve of Pex = f(tv)
            Ktests(ni).tz = 0 : Ktests(ni).C1_tvEff = 0 : Ktests(ni).C2_tvEff = 0
            Ktests(ni).C1_td = 0 : Ktests(ni).C2_td = 0
        End If

        ' A tz beyond 95 % of half the resolution counts as no ignition, and every result of both
        ' channels is cleared.
        tmax = CDbl(0.95 * Ktests(ni).Resolution / 2)
        If Ktests(ni).tz > tmax Then
            Ktests(ni).tz = 0 : Ktests(ni).C1_tvEff = 0 : Ktests(ni).C2_tvEff = 0
            Ktests(ni).C1_td = 0 : Ktests(ni).C2_td = 0
            Ktests(ni).C1_tp = 0 : Ktests(ni).C2_tp = 0
            Ktests(ni).C1_Pex = 0 : Ktests(ni).C2_Pex = 0
            Ktests(ni).C1_wpya = 0 : Ktests(ni).C2_wpya = 0 ' ignition delay
            Ktests(ni).C1_wpxa = 0 : Ktests(ni).C2_wpxa = 0
            Ktests(ni).C1_wpyb = 0 : Ktests(ni).C2_wpyb = 0 ' peak pressure
            Ktests(ni).C1_wpxb = 0 : Ktests(ni).C2_wpxb = 0
            Ktests(ni).C1_dPdta = 0 : Ktests(ni).C2_dPdta = 0 ' test vol
            Ktests(ni).C1_dPdtb = 0 : Ktests(ni).C2_dPdtb = 0 ' test vol
            ' After clearing, each channel's zero level falls back to its Pa.
            Ktests(ni).C1_Pz = Ktests(ni).C1_Pa : Ktests(ni).C2_Pz = Ktests(ni).C2_Pa
        End If

        ' A channel peak below 0.1 is treated as no explosion pressure, and that channel's peak,
        ' timing and rate values are zeroed.
        If Ktests(ni).C1_Pex < 0.1 Then
            Ktests(ni).C1_tp = 0 : Ktests(ni).C1_Pex = 0 : Ktests(ni).C1_wpya = 0
            Ktests(ni).C1_wpxa = 0 : Ktests(ni).C1_wpyb = 0 : Ktests(ni).C1_wpxb = 0
            Ktests(ni).C1_dPdta = 0 : Ktests(ni).C1_dPdtb = 0
        End If
        If Ktests(ni).C2_Pex < 0.1 Then
            Ktests(ni).C2_tp = 0 : Ktests(ni).C2_Pex = 0 : Ktests(ni).C2_wpya = 0
            Ktests(ni).C2_wpxa = 0 : Ktests(ni).C2_wpyb = 0 : Ktests(ni).C2_wpxb = 0
            Ktests(ni).C2_dPdta = 0 : Ktests(ni).C2_dPdtb = 0
        End If
        Ktests(ni).C1_Pm = Ktests(ni).C1_Pex
        Ktests(ni).C1_Pd = System.Math.Abs(Ktests(ni).C1_Pa)
        Ktests(ni).C2_Pd = System.Math.Abs(Ktests(ni).C2_Pa)
        Ktests(ni).C1_tz = Ktests(ni).tz
        Ktests(ni).C2_tz = Ktests(ni).tz
        ' Vessel types other than 0 use the set delay as the effective delay. Vessel 0 uses tz −
        ' td, so tz 60 with td 5 gives 55. Without tz, both are 0.
        If Ktests(ni).tz > 0 Then
            If Kequipm.Vessel <> 0 Then
                Ktests(ni).C1_tvEff = Ktests(ni).tvSet
                Ktests(ni).C2_tvEff = Ktests(ni).tvSet
            Else
                Ktests(ni).C1_tvEff = Ktests(ni).tz - Ktests(ni).C1_td
                Ktests(ni).C2_tvEff = Ktests(ni).tz - Ktests(ni).C2_td
            End If
        Else
            Ktests(ni).C1_tvEff = 0
            Ktests(ni).C2_tvEff = 0
        End If
        ' t1 is the time from tz to the channel peak tp, set only when a peak exists.
        If Ktests(ni).C1_tp > 0 Then Ktests(ni).C1_t1 = Ktests(ni).C1_tp - Ktests(ni).tz
        If Ktests(ni).C2_tp > 0 Then Ktests(ni).C2_t1 = Ktests(ni).C2_tp - Ktests(ni).tz

    End Sub
    ''' <summary>
    ''' Fetches one packet of 25 curve points for both channels and stores them from cptr on. It
    ''' leaves comm = 1 on success, so the state machine advances. In simulation it only waits
    ''' briefly, leaving the curves from Adapt_simulated_curve untouched.
    ''' </summary>
    Private Sub Transmission_of_curves()
        Dim t, i, iPkt As Integer
        Dim s As String = ""
        On Error Resume Next
        Dim T2 As Double

        If commState = 0 Then
            ' Busy-waits until the RealTime(0.05) deadline, then returns with comm unchanged.
            T2 = RealTime(0.05) : Do Until Now.Ticks >= T2 : Loop : Return
        End If


        ' The request prefix depends on COM_Mode; mode 2 also calls Net_Address first.
        If COM_Mode = 0 Then
            s = ""
        ElseIf COM_Mode = 1 Then
            s = "M"
        ElseIf COM_Mode = 2 Then
            Net_Address()
            s = s & "m"
        End If

        ' The request is the prefix, the hex address PacketNo × packet_offset, and "[". For
        ' example, PacketNo 2 with an offset of 64 gives "80[".
        s = s & Hex(PacketNo * packet_offset) & "["

        t = 0
        ' Up to three attempts. t counts the failed ones.
        Do
            Call ComSend(s)
            comm = 1

            ' The pause gives the device time before the reply is read, and the reply must arrive
            ' within 0.5 s.
            Call Wait_ms(10) 'give pause to mcap
            T2 = RealTime(0.5)

            Do
                Call ComGet()
                If COM_Error Then
                    comm = 2 : Exit Do
                End If

                ' A valid reply is exactly 150 characters before the CR, all of them "0"-"9" or
                ' "A"-"F" (ASCII 48–57 and 65–70). Any other length or character sets comm = 2.
                If InStr(comRx, vbCr, CompareMethod.Binary) > 0 Then 'receive string ending with <cr>
                    i = InStr(comRx, vbCr, CompareMethod.Binary) - 1
                    If i = 150 Then
                        hx = Microsoft.VisualBasic.Left(comRx, i)
                        Dim ip As Integer
                        For ip = 1 To i
                            iPkt = Asc(Mid(hx, ip, 1))
                            If iPkt < 48 Or iPkt > 70 Then comm = 2
                            If iPkt > 57 And iPkt < 65 Then comm = 2
                        Next
                    Else
                        comm = 2
                    End If
                    Exit Do

                ElseIf InStr(comRx, Chr(27), CompareMethod.Binary) > 0 Then 'handshake from KD-card
                    comm = 2 : Exit Do
                End If

                If InStr(comRx, "?", CompareMethod.Binary) > 0 Then 'error-string
                    comm = 2
                    Exit Do
                End If

                ' A timeout sets comm = 3, which also counts toward the lost-communication check.
                If Now.Ticks > T2 Then comm = 3 : Exit Do

            Loop

            ' A failed attempt sends again. After the third, the method returns with comm not 1,
            ' so the state machine repeats this packet step.
            If comm <> 1 Then
                t = t + 1
                If t > 2 Then
                    Return
                End If
            Else
                comm = 1
                ' Each 6-character group holds one point of both channels as three hex digits:
                ' characters 1-2 plus 5 for channel 1, and 3-4 plus 6 for channel 2. "0A1B23"
                ' gives 0x0A2 = 162 and 0x1B3 = 435. The zero level (Pz × 100, back in raw units)
                ' is subtracted, and the gain is applied when Kequipm.Sensor is 1. Indices beyond
                ' 500 are counted but not stored.
                For iPkt = 1 To 150 Step 6
                    If cptr > 0 And cptr <= 500 Then
                        vw = CInt("&H" & Mid(hx, iPkt + 0, 2) & Mid(hx, iPkt + 4, 1))
                        If Kequipm.Sensor = 1 Then
                            Ktests(ni).pressure_1(cptr) = G1 * (vw - 100.0! * Ktests(ni).C1_Pz)
                        Else
                            Ktests(ni).pressure_1(cptr) = vw - 100.0! * Ktests(ni).C1_Pz
                        End If

                        vw = CInt("&H" & Mid(hx, iPkt + 2, 2) & Mid(hx, iPkt + 5, 1))
                        If Kequipm.Sensor = 1 Then
                            Ktests(ni).pressure_2(cptr) = G2 * (vw - 100.0! * Ktests(ni).C2_Pz)
                        Else
                            Ktests(ni).pressure_2(cptr) = vw - 100.0! * Ktests(ni).C2_Pz
                        End If
                    End If
                    cptr = cptr + 1
                Next
                Return
            End If
        Loop
    End Sub

	''' <summary>
	''' Copies simulated curve ix from SimCurve into the new slot, scaling pressures and rates by a
	''' factor p that follows the concentration. Times, zero levels and axis minima are copied
	''' unchanged. Curve points before the ignition index ip1 stay unscaled, so the pre-ignition
	''' baseline keeps its level.
	''' </summary>
	Private Sub Adapt_simulated_curve(ByVal ix As Integer)

		Dim jx As Integer
		Dim Resolution, p, tpt As Single
		Dim ip1 As Integer
        'get resolution
        Resolution = SimCurve(ix).Resolution

        ' ip1 is the curve index of tz: tz 60 with Resolution 200 gives 1000 × 60 / 200 = 300.
        ' With Resolution 0, ip1 stays 0 and every point is scaled.
        If Resolution > 0 Then _
        ip1 = 1000 * SimCurve(ix).tz / Resolution

        With Ktests(ni)

            ' The peak factor is 1 from just above 250 to 500 and falls toward both ends; for
            ' example, Conc 125 gives 0.7. Conc 0 keeps 1, so the zero-concentration curve is used
            ' at full scale.
            If .Conc = 0 Then
                p = 1.0!
            ElseIf .Conc <= 10 Then
                p = 0.01
            ElseIf .Conc <= 20 Then
                p = 0.02
            ElseIf .Conc <= 30 Then
                p = 0.1
            ElseIf .Conc <= 60 Then
                p = 0.5
            ElseIf .Conc <= 125 Then
                p = 0.7
            ElseIf .Conc <= 250 Then
                p = 0.9
            ElseIf .Conc <= 500 Then
                p = 1
            ElseIf .Conc <= 750 Then
                p = 0.92
            ElseIf .Conc <= 1000 Then
                p = 0.84
            ElseIf .Conc <= 1250 Then
                p = 0.8
            ElseIf .Conc <= 1500 Then
                p = 0.75
            ElseIf .Conc <= 1750 Then
                p = 0.7
            ElseIf .Conc <= 2000 Then
                p = 0.6
            ElseIf .Conc <= 2250 Then
                p = 0.5
            ElseIf .Conc <= 2500 Then
                p = 0.4
            ElseIf .Conc <= 2750 Then
                p = 0.2
            Else
                p = 0.1
            End If

            ' For nonzero concentrations, a random increase of up to 20 % is applied, so 0.7
            ' becomes 0.7 to 0.84.
            If .Conc > 0 Then
                p = p * (1.0! + Rnd() / 5.0!)
            End If

            'general parameters
            .Resolution = SimCurve(ix).Resolution
            ' Pressures, rates and plot maxima scale with p; times and zero levels do not.
            .Pex = p * SimCurve(ix).Pex
            .Pm = p * SimCurve(ix).Pm
            .dPdt = p * SimCurve(ix).dPdt
            .Pd = SimCurve(ix).Pd
            .td = SimCurve(ix).td
            .tvEff = SimCurve(ix).tvEff
            .t1 = SimCurve(ix).t1
            .t2 = SimCurve(ix).t2
            .tp = SimCurve(ix).tp
            .tz = SimCurve(ix).tz
            .Pa = SimCurve(ix).Pa
            .Pz = SimCurve(ix).Pz

            'parameters to display wpx-wpy-diagram
            .wpy = p * SimCurve(ix).wpy 'in bar/s
            .wpx = SimCurve(ix).wpx

            'chanel 1 parameters
            .C1_Pex = p * SimCurve(ix).C1_Pex
            .C1_Pm = p * SimCurve(ix).C1_Pm
            .C1_dPdt = p * SimCurve(ix).C1_dPdt
            .C1_Pd = SimCurve(ix).C1_Pd
            .C1_td = SimCurve(ix).C1_td
            .C1_tvEff = SimCurve(ix).C1_tvEff
            .C1_t1 = SimCurve(ix).C1_t1
            .C1_t2 = SimCurve(ix).C1_t2
            .C1_tp = SimCurve(ix).C1_tp
            .C1_tz = SimCurve(ix).C1_tz
            .C1_Pa = SimCurve(ix).C1_Pa
            .C1_Pz = SimCurve(ix).C1_Pz
            .C1_Pi = SimCurve(ix).C1_Pi
            'parameters of wpx-wpy-diagram
            .C1_dPdta = p * SimCurve(ix).C1_dPdta
            .C1_wpya = p * SimCurve(ix).C1_wpya
            .C1_wpxa = SimCurve(ix).C1_wpxa
            .C1_dPdtb = p * SimCurve(ix).C1_dPdtb
            .C1_wpyb = p * SimCurve(ix).C1_wpyb
            .C1_wpxb = SimCurve(ix).C1_wpxb

            'chanel 2 parameters
            .C2_Pex = p * SimCurve(ix).C2_Pex
            .C2_Pm = p * SimCurve(ix).C2_Pm
            .C2_dPdt = p * SimCurve(ix).C2_dPdt
            .C2_Pd = SimCurve(ix).C2_Pd
            .C2_td = SimCurve(ix).C2_td
            .C2_tvEff = SimCurve(ix).C2_tvEff
            .C2_t1 = SimCurve(ix).C2_t1
            .C2_t2 = SimCurve(ix).C2_t2
            .C2_tp = SimCurve(ix).C2_tp
            .C2_tz = SimCurve(ix).C2_tz
            .C2_Pa = SimCurve(ix).C2_Pa
            .C2_Pz = SimCurve(ix).C2_Pz
            .C2_Pi = SimCurve(ix).C2_Pi
            'parameters of wpx-wpy-diagram
            .C2_dPdta = p * SimCurve(ix).C2_dPdta
            .C2_wpya = p * SimCurve(ix).C2_wpya
            .C2_wpxa = SimCurve(ix).C2_wpxa
            .C2_dPdtb = p * SimCurve(ix).C2_dPdtb
            .C2_wpyb = p * SimCurve(ix).C2_wpyb
            .C2_wpxb = SimCurve(ix).C2_wpxb

            'parameters to display the old V-t-curve
            .O_Ymin = SimCurve(ix).O_Ymin
            .O_Ymax = p * SimCurve(ix).O_Ymax
            .O_Xmin = SimCurve(ix).O_Xmin ' anstieg in v/s
            .O_Xmax = SimCurve(ix).O_Xmax ' any in this record

            'parameters to display Pi-Pz-curve
            .P_Ymin = SimCurve(ix).P_Ymin
            .P_Ymax = p * SimCurve(ix).P_Ymax
            .P_Xmin = SimCurve(ix).P_Xmin ' alwawys 0 => delta t
            .P_Xmax = SimCurve(ix).P_Xmax ' delta-t of entire curve

            ' Both curves cover indices 0 to 500.
            For jx = 0 To 500
                If jx < ip1 Then
                    .pressure_1(jx) = SimCurve(ix).pressure_1(jx)
                Else
                    .pressure_1(jx) = p * SimCurve(ix).pressure_1(jx)
                End If
            Next jx
            For jx = 0 To 500
                If jx < ip1 Then
                    .pressure_2(jx) = SimCurve(ix).pressure_2(jx)
                Else
                    .pressure_2(jx) = p * SimCurve(ix).pressure_2(jx)
                End If
            Next jx

        End With

    End Sub

End Class
