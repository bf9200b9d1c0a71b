' Shows a control panel that turns output bits on and off through shared I/O calls and shows three
' input bits as LEDs. The Trigger control's BackColorChanged event acts as a clock: each tick runs
' one step of the IOStep state machine. When the form loads, it saves the shared psw value and
' sets it to 50. When the form closes, it clears the outputs and port K and restores psw. The
' shared values vx, vw and n carry the arguments for SendIO, SendVar and GetIO, and comm reports
' each call's result.
Option Strict Off
Option Explicit On
Friend Class K_IO
	Inherits System.Windows.Forms.Form
	
    Dim prev_psw As Short
    Dim IPort As Short
    Dim mask As Short
    ''' <summary>
    ''' Steps run 1 (set port K), then 2 (write), then 3 (read), then back to 2 indefinitely. Steps
    ''' 10 and 11 reset everything and return to 1.
    ''' </summary>
    Dim IOStep As Short
    Dim FormLoaded As Boolean = False
	
	Private Sub K_IO_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        FormLoaded = False

        prev_psw = psw
        ' psw stays 50 while this form is open, and FormClosing puts back prev_psw.
        psw = 50
        '
        Me.Top = MainTop
        Me.Left = MainRight - Me.Width
        '
        Call Init_Panel(pnlCmd, False)
        Me.Refresh()

        ' Textvokabeln einlesen
        '
        If HelpLang = 1 Then
            ToolTip1.SetToolTip(ComIcon, " keine Verbindung ")
            ToolTip1.SetToolTip(chk_0, " Ladungsverstärker ")
            ToolTip1.SetToolTip(chk_1, " Ladungsverstärker ")
            ToolTip1.SetToolTip(chk_3, " Steuerausgang ")
            ToolTip1.SetToolTip(chk_4, " Einlassventil ")
            ToolTip1.SetToolTip(chk_5, " Auslassventil ")
            ToolTip1.SetToolTip(chk_6, " Zündung (TELTEFEN320) ")
            ToolTip1.SetToolTip(chk_7, " Chemische Zünder ")
            ToolTip1.SetToolTip(cmdReset, " alle Ausgänge ausschalten ")
            ToolTip1.SetToolTip(lb_0, " Sicherheitsschalter an Apparatur ")
            ToolTip1.SetToolTip(lb_1, " Taste  'Einlassventil' ")
            ToolTip1.SetToolTip(lb_2, " Taste  'Auslassventil' ")
        End If
        '
        IOStep = 0

        FormLoaded = True
	End Sub
	
	Private Sub K_IO_FormClosing(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' reset previous setting
        '
        vx = "80" : vw = 0 : SendIO()
        ' The closing reset runs whatever comm returns, so a failed send is not retried.
        vx = "K" : n = 0 : vw = 0 : SendVar()
        IOStep = 0

        FormLoaded = False
        psw = prev_psw

	End Sub
	Protected Overrides Sub OnKeyDown(ByVal kea As System.Windows.Forms.KeyEventArgs)
		Dim KeyCode As System.Windows.Forms.Keys = kea.KeyCode
		If KeyCode = System.Windows.Forms.Keys.Escape Then
			' Closing here goes through FormClosing, so Escape also clears the outputs.
			Me.Close()
		End If
	End Sub
	
	Private Sub CmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
        ' Nothing is sent here: step 10 runs on the next Trigger tick.
        IOStep = 10
	End Sub
	
	Private Sub Trigger_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trigger.BackColorChanged
        On Error Resume Next
        ' When commState is anything other than 0 or 2, the tick is ignored and IOStep keeps its
        ' value.
        If commState = 2 Or commState = 0 Then
            Select Case IOStep
                Case 0 ' set first step
                    IOStep = 1
                Case 1 ' set port 'K'
                    IPort = 0
                    vx = "K" : n = 0 : vw = 20 : SendVar()
                    ' The step only advances when comm = 1, so any other result repeats the same
                    ' step on the next tick.
                    If comm = 1 Then IOStep = 2
                Case 2 ' write outputs
                    vw = 0
                    ' vw starts at 0, so the And Not branches change nothing. With chk_0 and chk_4
                    ' checked, vw = 1 Or 16 = 17. No checkbox drives bit value 4.
                    If chk_0.Checked Then vw = vw Or 1 Else vw = vw And Not 1
                    If chk_1.Checked Then vw = vw Or 2 Else vw = vw And Not 2
                    If chk_3.Checked Then vw = vw Or 8 Else vw = vw And Not 8
                    If chk_4.Checked Then vw = vw Or 16 Else vw = vw And Not 16
                    If chk_5.Checked Then vw = vw Or 32 Else vw = vw And Not 32
                    If chk_6.Checked Then vw = vw Or 64 Else vw = vw And Not 64
                    If chk_7.Checked Then vw = vw Or 128 Else vw = vw And Not 128
                    vx = "80" : SendIO()
                    If comm = 1 Then IOStep = 3
                Case 3 ' read inputs
                    vx = "80" : GetIO()
                    ' Only the low byte of the read value is kept.
                    IPort = CShort(vw And &HFFS)
                    If comm = 1 Then
                        ' The inputs are active-low: a clear bit shows LedOn. For example, IPort =
                        ' 5 has bits 1 and 4 set, so it shows LedOff_0, LedOn_1 and LedOff_2.
                        LedOn_0.Visible = (IPort And 1) = 0
                        LedOff_0.Visible = Not (IPort And 1) = 0
                        LedOn_1.Visible = (IPort And &H2) = 0
                        LedOff_1.Visible = Not (IPort And &H2) = 0
                        LedOn_2.Visible = (IPort And &H4) = 0
                        LedOff_2.Visible = Not (IPort And &H4) = 0
                        IOStep = 2
                    End If
                Case 10
                    chk_0.Checked = 0
                    chk_1.Checked = 0
                    chk_3.Checked = 0
                    chk_4.Checked = 0
                    chk_5.Checked = 0
                    chk_6.Checked = 0
                    chk_7.Checked = 0
                    vx = "80" : vw = 0 : SendIO() ' reset outputs
                    If comm = 1 Then IOStep = 11
                Case 11 ' reset Port K
                    vx = "K" : n = 0 : vw = 0 : SendVar()
                    If comm = 1 Then IOStep = 1
            End Select

            ' communication error handling
            '
            If comm = 3 Then
                ' The third consecutive comm = 3 pushes commCnt past 2, shows ComIcon, and caps
                ' the count at 2. Any other comm value resets the count and hides the icon.
                commCnt = commCnt + 1
                If commCnt > 2 Then
                    commCnt = 2 : ComIcon.Visible = True
                End If
            Else
                commCnt = 0 : ComIcon.Visible = False
            End If
        End If
	End Sub

    Private Sub MnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuHelp.Click
        If HelpLang = 1 Then
            Call GetHelp("B000_080.pdf")
        Else
            Call GetHelp("B000_081.pdf")
        End If
    End Sub
End Class
