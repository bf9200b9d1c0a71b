' Runs a repeated write-and-read check over a communication link, counting failed writes, failed
' reads and mismatched values on screen. Each change of the Trigger control's back colour advances
' one step: the form sends a random value, then reads it back and compares the two. Loading saves
' the shared psw value and sets it to 30. Closing restores psw. The Reset button or Enter clears
' all counters, and Escape closes the form.
Option Strict Off
Option Explicit On
Friend Partial Class K_COM
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Single default instance, created on first access and recreated once disposed.
	''' </summary>
	Private Shared m_vb6FormDefInstance As K_COM
	Private Shared m_InitializingDefInstance As Boolean
	
	Dim prev_psw As Short
	Dim TestStep As Integer
	Dim RndNum As Short
	Dim ReadCycles, WriteCycles As Integer
	Dim Rcom, Wcom, Rfail As Integer
	
	Public Shared Property DefInstance() As K_COM
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New K_COM()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As K_COM)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
	Private Sub K_COM_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any failing statement below is skipped and loading continues.
        On Error Resume Next
        Me.Text = " " & InterfaceTxt
        Me.Top = K_USER.MainTop
        ' Aligns the form's right edge with MainRight.
        Me.Left = MainRight - Me.Width
		
        ' Only HelpLang 1 replaces the tooltips, with German texts.
        If K_USER.HelpLang = 1 Then
            ToolTip1.SetToolTip(cmd_reset, " Zähler zurückstellen ")
            ToolTip1.SetToolTip(ComIcon, " keine Verbindung ")
        End If

        Init_Panel(pnlCmd, False)
		
        ' Saving psw before setting 30 lets FormClosing restore it, so 30 applies only while this
        ' form is open.
        prev_psw = psw
        psw = 30
        ' Starts each opening at TestStep 0 with zeroed counters.
        cmd_reset_Click(cmd_reset, New System.EventArgs())
    End Sub
	
	Private Sub K_COM_FormClosing(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		psw = prev_psw
		TestStep = 0
	End Sub
	
	Protected Overrides Sub OnKeyDown(ByVal kea As System.Windows.Forms.KeyEventArgs)
		Select Case kea.KeyCode
			Case System.Windows.Forms.Keys.Escape
				Close()
			Case System.Windows.Forms.Keys.Enter
				cmd_reset_Click(cmd_reset, New System.EventArgs())
		End Select
	End Sub
	
	Private Sub cmd_reset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_reset.Click
		'cmd_reset is the Reset button -
		TestStep = 0
		WriteCycles = 0
		ReadCycles = 0
		Wcom = 0
		Rcom = 0
		Rfail = 0
		
		lb_is.Text = ""
		lb_is.Visible = False
		lb_should.Text = ""
		lb_should.Visible = False
		
	End Sub
	
	Private Sub Trigger_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trigger.BackColorChanged
		'COM1 test done in thetimer of the repeatds  -
        On Error Resume Next
		
		' In any other commState the event changes nothing.
		If (commState = 2 Or commState = 0) Then
            ' The constant selector takes the Case 2 branch, so n becomes 6 when COM_Mode is 0 and
            ' 7 otherwise.
            Select Case 2
                'Com1/2 handshaking -
                Case 1
                    vx = "V" 'dummy var
                    If COM_Mode = 0 Then
                        n = 62
                    Else
                        n = 63
                    End If
                Case 2
                    vx = "V" 'dummy var
                    If COM_Mode = 0 Then
                        n = 6 'V2*8 + 6
                    Else
                        n = 7
                    End If
            End Select

            ' Step 0 only advances to 1, so the first event after a reset sends nothing.
            Select Case TestStep
                'sending random variable to the KS99 -
                Case 0
                    TestStep = 1
                Case 1
                    ' Stays within Short range: Rnd 0 gives -32765 and Rnd 0.5 gives 0.
                    RndNum = CShort(65530 * Rnd() - 32765)
                    WriteCycles = WriteCycles + 1
                    vw = RndNum 'var value
                    SendVar()
                    ' A failed write stays in step 1 and retries next time with a new random
                    ' value.
                    If comm <> 1 Then
                        Wcom = Wcom + 1
                    Else
                        TestStep = 2
                    End If

                    'reading -
                Case 2
                    ReadCycles = ReadCycles + 1
                    GetVar()
                    ' A failed read stays in step 2, so the next event reads again without
                    ' writing.
                    If comm <> 1 Then
                        Rcom = Rcom + 1
                    Else
                        ' A mismatch is shown as the received and expected values in hex, both
                        ' passed through Stuff with width 4.
                        If vw <> RndNum Then 'corrupted data
                            Rfail = Rfail + 1
                            lb_is.Text = Stuff(Hex(vw), 4)
                            lb_is.Visible = True
                            lb_should.Text = Stuff(Hex(RndNum), 4)
                            lb_should.Visible = True
                            passed = False
                        Else
                            complete = True
                        End If
                        ' After any successful read, the next event writes a fresh value.
                        TestStep = 1
                    End If
            End Select
            lb_write.Text = Str(WriteCycles)
            lb_wfail.Text = Str(Wcom)
            lb_read.Text = Str(ReadCycles)
            lb_rfail.Text = Str(Rcom)
            lb_failures.Text = Str(Rfail)

            ' Only a third consecutive timeout (commCnt reaching 3) shows the icon and restarts at
            ' step 0. Resetting commCnt to 1 means two further timeouts show it again. Any other
            ' comm result clears the count and hides the icon.
            If comm = &H3 Then 'timeout
                commCnt = commCnt + 1
                If commCnt > 2 Then 'timeout
                    commCnt = 1
                    TestStep = 0
                    ComIcon.Visible = True
                End If
            Else
                commCnt = 0
                ComIcon.Visible = False
            End If
        End If
    End Sub
End Class
