Option Strict Off
Option Explicit On
Friend Class K_LOAD
	Inherits System.Windows.Forms.Form
	
	Private Shared m_vb6FormDefInstance As K_LOAD
	Private Shared m_InitializingDefInstance As Boolean
	
	Dim loaded As Boolean = False
	Dim StartCnt As Integer = 0
	Dim tcnt As Integer = 0
	Dim viewer As Boolean
	Dim prevInterfaceNo As Short
	
	''' <summary>
	''' Registers this instance as the default one in two cases. The first is when DefInstance is
	''' building it. The second is when no default exists yet and this class declares the program
	''' entry point. A failure of that reflection lookup is swallowed, so construction goes on.
	''' </summary>
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'The start-up form becomes the default instance
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub
	
	''' <summary>
	''' Returns the shared default form. A fresh one is built when none exists or the stored one was
	''' disposed, so callers can show the form again after it closed. The setter only replaces the
	''' stored reference.
	''' </summary>
	Public Shared Property DefInstance() As K_LOAD
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' The flag tells the constructor to adopt the object being created without the
				' entry-point test. It is cleared right after, so later plain New calls go through
				' the normal check.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New K_LOAD()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As K_LOAD)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
	''' <summary>
	''' Prepares the login screen. In about mode it only shows the start panel with an OK button and
	''' stops. Otherwise it resets the login fields, reads the command line, handles a pending
	''' update, builds the shared grid styles and arms TimerLoad, which does the slower
	''' initialization in stages.
	''' </summary>
	Private Sub M_LOAD_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' With On Error Resume Next, any failing statement below is skipped and loading continues
		' with the next one.
		On Error Resume Next
		
		' Shows a fixed release number as hexadecimal text.
		lbRelease.Text = Hex(CShort(9746))
		picWait.Visible = False
		lbNote.Visible = False
		
		' In about mode the OK button goes through cmdStart_Click to Start_TELTEFEN, which only
		' closes the form because show_about is set. The timer is disabled, so no login stage
		' runs.
		If show_about Then
			pnlUsers.Visible = False
			cmdSettings.Visible = False
			cmdStart.Text = "OK"
			cmdStart.Visible = True
			pnlStart.Visible = True
			pnlStart.BringToFront()
			lbCnt.Visible = False
			TimerLoad.Enabled = False
			Exit Sub
		End If
		
		txtUser.Text = ""
		txtPassword.Text = ""
		pnlStart.Visible = False
		pnlUsers.Visible = False
		
		' Cleared here and set only where Start_TELTEFEN succeeds. Closing the form any other way,
		' such as with Escape, leaves it False.
		do_start = False
		
		' The working directory is moved to the executable's folder, so relative paths resolve
		' there. myPath is built from it and used for the update files below.
		System.Environment.CurrentDirectory = System.Windows.Forms.Application.StartupPath
		myPath = CreatePath(System.Environment.CurrentDirectory)
		
		Dim StartupArgurments As String = ""
		open_this_file = ""
		viewer = False
		Dim CmdArs As String
		' Arguments are rejoined with single spaces, so a path split at its spaces comes back
		' whole. For example, C:\My and Data\a.k20 give C:\My Data\a.k20. Runs of several spaces
		' in a path collapse to one.
		For	Each CmdArs In My.Application.CommandLineArgs
			StartupArgurments = StartupArgurments & " " & CmdArs
		Next 
		StartupArgurments = Trim(StartupArgurments)
		If StartupArgurments <> "" Then
            ' The extension test is case-insensitive. Only .K20 and .1M3 switch to viewer mode;
            ' any other argument is ignored and the normal login follows.
            If System.IO.Path.GetExtension(StartupArgurments).ToUpperInvariant = ".K20" Or System.IO.Path.GetExtension(StartupArgurments).ToUpperInvariant = ".1M3" Then
                open_this_file = StartupArgurments
                viewer = True
            End If
        End If
		
		' Only when both update files exist is Update.exe deleted and Update_Read run. With one or
		' neither of them present, nothing happens.
		If System.IO.File.Exists(myPath & "Update.exe") And System.IO.File.Exists(myPath & "Update_c.exe") Then
			System.IO.File.Delete(myPath & "Update.exe")
			Update_Read()
		End If
		
		' Builds the shared fonts and DataGridView cell styles here, before any login stage, from
		' fonts of this form's controls and of K_MAIN.
		Setup_Styles()
		
		lbCnt.Text = "loading  ..."
		lbCnt.Visible = True
		
		' The short interval lets the form paint first; TimerLoad_Tick then runs one
		' initialization stage per tick. At 20 ms per tick, the 3000-tick autostart countdown
		' takes about 60 seconds.
		TimerLoad.Interval = 20
		TimerLoad.Enabled = True
		
	End Sub
	
	''' <summary>
	''' Runs the start-up sequence as a small state machine on tcnt. Stage 0 initializes the data
	''' records, stage 1 audits assignments and stage 2 reads the user list. Stage 3 picks viewer or
	''' login mode and sets loaded, and stage 4 waits or counts down. One stage runs per tick, so
	''' the screen can update between stages.
	''' </summary>
	Private Sub TimerLoad_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerLoad.Tick
		
		On Error Resume Next
		
		Dim ii As Integer
		
		If show_about Then
			Exit Sub
		End If
		
		' The timer is stopped while a stage runs and restarted at the end. User_management can
		' open K_SETT modally, and its message loop would otherwise deliver further ticks into
		' this handler in the middle of a stage.
		TimerLoad.Enabled = False
		
		Select Case tcnt
			Case 0
				' Resets the shared records before any user data is read. The loop bounds come
				' from the arrays themselves, so resizing them needs no change here.
				Call Grec_K6.Initialize()
				For ii = 0 To UBound(Ktests)
					Call Ktests(ii).Initialize()
				Next ii
				For ii = 0 To UBound(SimCurve)
					Call SimCurve(ii).Initialize()
				Next ii
				tcnt = tcnt + 1
			Case 1
				Call Audit_Assignments()
				tcnt = tcnt + 1
			Case 2
				Call USER_Read()
				tcnt = tcnt + 1
			Case 3
				' A viewer session gets a placeholder user with viewer rights and no password, and
				' it never sees the login panel.
				If viewer Then
					myUser.username = "---"
					myUser.signature = "---"
					myUser.password = ""
					myUser.power = power.pViewer
				Else
					Call User_management()
				End If
				' From here on, OnKeyDown and Start_TELTEFEN accept input.
				loaded = True
				tcnt = tcnt + 1
			' Stage 4 repeats on every tick while tcnt stays 4. A viewer starts at once, and an
			' autostart user counts StartCnt down and starts at zero. For anyone else the timer
			' idles until a button or key starts the program.
			Case 4
				If loaded And viewer Then
					Start_TELTEFEN()
					' Returns with the timer still disabled, so no further tick runs after
					' starting.
					Exit Sub
				ElseIf loaded And Autostart Then
					StartCnt = StartCnt - 1
					' The label shows whole seconds: StartCnt 3000 shows 60, and 50 ticks later
					' 2950 shows 59. CInt rounds halves to even, so 2975 gives 59.5, which shows
					' as 60.
					lbCnt.Text = CStr(CInt(StartCnt / 50))
					If StartCnt <= 0 Then
						Start_TELTEFEN()
						Exit Sub
					End If
				End If
		End Select
		
		TimerLoad.Enabled = True
		
	End Sub
	
	''' <summary>
	''' Key presses are ignored until stage 3 has run. Escape closes without starting. Enter starts
	''' when the start panel is shown and otherwise performs the login. Any other key while the user
	''' name box has focus clears a filled password and cancels the autostart countdown.
	''' </summary>
	Protected Overrides Sub OnKeyDown(ByVal kea As System.Windows.Forms.KeyEventArgs)
		
		If Not loaded Then
			Exit Sub
		End If
		
		lbNote.Visible = False
		Select Case kea.KeyCode
			Case System.Windows.Forms.Keys.Escape
				Me.Close()
			Case System.Windows.Forms.Keys.Enter
				If pnlStart.Visible Then
					Start_TELTEFEN()
				Else
					Call cmdLogin_Click(cmdLogin, New System.EventArgs())
				End If
			Case Else
				' Typing in the user field voids the prefilled password and stops the countdown,
				' so another person can log in without the saved user being started.
				If txtUser.Focused And (txtPassword.Text <> "") Then
					txtPassword.Text = ""
					lbCnt.Visible = False
					Autostart = False
				End If
		End Select
		
	End Sub
	
	''' <summary>
	''' Refreshes the status of slots 1 to 9 and keeps usrLogin on a usable slot. It becomes 0 when
	''' no slot is new or active. Otherwise it moves to the first such slot if the current choice is
	''' 0 or no longer new or active; on that change the text fields are cleared. myUser is then
	''' reloaded from the chosen slot every time.
	''' </summary>
	Private Sub Check_User()
		
		Dim ii As Short
		Dim found As Boolean = False
		Dim first_active As Short = 0
		
		' Slot 0 is not examined here; it is only the fallback when nothing qualifies. For
		' example, slots 3 and 5 active with an inactive usrLogin 7 gives usrLogin 3.
		For ii = 1 To 9
			Call Setup_UserStatus(ii)
			If allUser(ii).status = cUserNew Or allUser(ii).status = cUserActive Then
				If first_active = 0 Then
					first_active = ii
				End If
				found = True
			End If
		Next ii
		
		If Not found Then
			usrLogin = 0
		ElseIf usrLogin = 0 Then
			usrLogin = first_active
			txtUser.Text = ""
			txtPassword.Text = ""
			chkAutomatic.Checked = allUser(usrLogin).automatic
		ElseIf (allUser(usrLogin).status <> cUserNew) And (allUser(usrLogin).status <> cUserActive) Then
			usrLogin = first_active
			txtUser.Text = ""
			txtPassword.Text = ""
			chkAutomatic.Checked = allUser(usrLogin).automatic
		End If
		
		Call allUser_copy_to_myUser(usrLogin)
		
	End Sub
	
	''' <summary>
	''' Sets up the login screen after users are read, or after settings changed the current user. A
	''' setup user first gets K_SETT modally and then a login panel. An activated automatic user
	''' gets a filled-in panel and a 60-second countdown. Everyone else gets a panel with focus on
	''' the first field that still needs input.
	''' </summary>
	Private Sub User_management()
		
		Check_User()
		
		If myUser.power = power.pSetup Then
			' The settings dialog may change the user list, so Check_User runs again, and myUser
			' may now come from a different slot.
			K_SETT.ShowDialog()
			Check_User()
			
			Autostart = False
			lbCnt.Visible = False
			lbNote.Visible = False
			cmdLogin.Visible = True
			pnlUsers.Visible = True
			pnlUsers.BringToFront()
			
			' A user who is still a setup user gets prefilled fields with the automatic option
			' hidden. Start_TELTEFEN refuses setup users, so their login leads back to the
			' settings dialog.
			If myUser.power = power.pSetup Then
				chkAutomatic.Visible = False
				txtUser.Text = myUser.username
				txtPassword.Text = myUser.password
				cmdLogin.Focus()
			Else
				chkAutomatic.Checked = myUser.automatic
				chkAutomatic.Visible = True
				txtUser.Text = ""
				txtPassword.Text = ""
				txtUser.Focus()
			End If
			
		ElseIf myUser.automatic And (myUser.status = cUserActive) Then
			Autostart = True
			' 3000 ticks at 20 ms, shown as 60 on lbCnt. TimerLoad stage 4 starts the program when
			' it reaches zero, unless a key press, a different user name or a rejected check
			' clears Autostart first.
			StartCnt = 3000
			lbCnt.Text = CStr(CInt(StartCnt / 50))
			lbCnt.Visible = True
			lbNote.Visible = False
			cmdLogin.Visible = True
			chkAutomatic.Visible = True
			chkAutomatic.Checked = myUser.automatic
			txtUser.Text = myUser.username
			txtPassword.Text = myUser.password
			pnlUsers.Visible = True
			pnlUsers.BringToFront()
			cmdLogin.Focus()
			
		Else
			
			Autostart = False
			lbCnt.Visible = False
			lbNote.Visible = False
			cmdLogin.Visible = True
			chkAutomatic.Visible = True
			chkAutomatic.Checked = myUser.automatic
			pnlUsers.Visible = True
			pnlUsers.BringToFront()
			
			' Checks whatever is already in the fields. An empty name fails silently, so on a
			' first start focus goes to the user name box.
			If Check_Username(txtUser.Text) Then
				If Check_Password(txtPassword.Text) Then
					cmdLogin.Focus()
				Else
					txtPassword.Text = ""
					txtPassword.Focus()
				End If
			Else
				txtPassword.Text = ""
				txtUser.Text = ""
				txtUser.Focus()
			End If
			
		End If
		
	End Sub
	
	''' <summary>
	''' Validates the name, then the password; on failure the relevant field is cleared and focused.
	''' A setup user is sent to K_SETT instead of starting. For any other user, a changed status,
	''' password or automatic flag is written back to the user file, and then the start panel is
	''' shown.
	''' </summary>
	Private Sub cmdLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogin.Click
		
		Dim nPassword As String
		nPassword = txtPassword.Text ' kein trim() !!!!
		
		Dim auto_mode As Boolean
		' The checkbox is read before validation, because Check_Username overwrites it from the
		' stored user when the name selects a different slot.
		auto_mode = chkAutomatic.Checked
		
		If show_about Then
			Exit Sub
		End If
		
		If Not Check_Username(txtUser.Text) Then
			txtPassword.Text = ""
			txtUser.Text = ""
			txtUser.Focus()
		ElseIf Not Check_Password(nPassword) Then
			txtPassword.Text = ""
			txtPassword.Focus()
		ElseIf myUser.power = power.pSetup Then
			
			' The countdown is stopped so no tick can start the program while the settings dialog
			' is open.
			TimerLoad.Enabled = False
			
			Dim alt_user As Integer
			alt_user = usrLogin
			K_SETT.ShowDialog()
			Check_User()
			' A different slot after the dialog means the current login no longer applies, so the
			' fields are cleared and the login screen is rebuilt.
			If alt_user <> usrLogin Then
				txtPassword.Text = ""
				txtUser.Text = ""
				Call User_management()
			End If
			
		Else
			
			' The automatic flag is taken over only when the checkbox was shown.
			If chkAutomatic.Visible Then
				myUser.automatic = auto_mode
			End If
			' Compares the session copy with the stored slot. USER_modified may already be set by
			' Check_Username or Check_Password, and then the write happens whatever these tests
			' find.
			If myUser.status <> allUser(usrLogin).status Then
				USER_modified = True
			End If
			If myUser.password <> allUser(usrLogin).password Then
				USER_modified = True
			End If
			If myUser.automatic <> allUser(usrLogin).automatic Then
				USER_modified = True
			End If
			If USER_modified Then
				Call myUser_copy_to_allUser(usrLogin)
				Call USER_Write()
			End If
			
			pnlStart.Visible = True
			pnlStart.BringToFront()
			pnlUsers.Visible = False
			
			' A question mark in Plant keeps Start hidden and offers only Settings. Otherwise
			' Settings depends on access right 5 of the user's power.
			If Plant.Contains("?") Then
				cmdStart.Visible = False
				cmdSettings.Visible = True
				cmdSettings.Focus()
			Else
				cmdSettings.Visible = AccessRight(myUser.power, 5)
				cmdStart.Visible = True
				cmdStart.Focus()
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Opens K_SETT from the start panel with the countdown paused. If the dialog changed the
	''' selected slot, the start panel is dropped and the login screen rebuilt. Otherwise a running
	''' autostart restarts from 60 seconds, and Start is offered unless Plant still contains a
	''' question mark.
	''' </summary>
	Private Sub cmdSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSettings.Click
		
		If show_about Then
			Exit Sub
		End If
		
		Dim alt_user As Integer
		alt_user = usrLogin
		
		' The timer is stopped for the same reason as in cmdLogin_Click; it is re-enabled below
		' only while Autostart is still set.
		TimerLoad.Enabled = False
		K_SETT.ShowDialog()
		Check_User()
		
		If alt_user <> usrLogin Then
			
			pnlStart.Visible = False
			cmdStart.Visible = False
			Call User_management()
			
		Else
			
			If Autostart Then
				StartCnt = 3000
				lbCnt.Text = CStr(CInt(StartCnt / 50))
				lbCnt.Visible = True
				TimerLoad.Enabled = True
			Else
				lbCnt.Visible = False
			End If
			
			cmdStart.Visible = Not Plant.Contains("?")
			If cmdStart.Visible Then
				cmdStart.Focus()
			End If
		End If
		
	End Sub
	
	Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.Click
		Start_TELTEFEN()
	End Sub
	
	''' <summary>
	''' Starts the main program. It refuses until loaded and for setup users, and only closes the
	''' form in about mode. It then shows the wait picture and either closes right away for a viewer
	''' or opens communication first. On a failed open it closes the connection again, reports
	''' FailText and returns to the start panel so settings can be changed.
	''' </summary>
	Private Sub Start_TELTEFEN()
		
		' Errors are skipped here too, so a failing step falls through to the next statement; the
		' FailNo test below decides whether the open succeeded.
		On Error Resume Next
		
		If Not loaded Then
			Exit Sub
		ElseIf myUser.power = power.pSetup Then
			Exit Sub
		ElseIf show_about Then
			Me.Close()
			Exit Sub
		End If
		
		TimerLoad.Enabled = False
		
		chkAutomatic.Visible = False
		cmdLogin.Visible = False
		cmdSettings.Visible = False
		cmdStart.Visible = False
		lbCnt.Visible = False
		
		picWait.Visible = True
		' Refresh paints the wait picture now, because CommOpen runs on the UI thread and the form
		' would not repaint until it returns.
		Me.Refresh()

        BelnonorAG = False
        ' Plant is upper-cased and, only when its trimmed text is longer than 8 characters, has
        ' its spaces removed before the search. The token therefore matches regardless of case or
        ' spacing.
        Dim tmp As String = Plant.Trim.ToUpperInvariant
        If Len(tmp) > 8 Then
            tmp = tmp.Replace(" ", "")
            If InStr(tmp, "CESANAAG") > 0 Then
                BelnonorAG = True
            End If
        End If

        ' Viewer sessions skip CommOpen entirely and use communication state 1.
        If myUser.power = power.pViewer Then
            commState = 1
            do_start = True
            Me.Close()
        Else
            ' Interface 1 starts with communication state 1; every other interface starts with 0.
            If InterfaceNo = 1 Then
                commState = 1
            Else
                commState = 0
            End If
            Call CommOpen()
            If FailNo = 0 Then
                do_start = True
                Me.Close()
            Else
                ' The connection is closed before the message, so a retry through Start opens it
                ' fresh.
                Call CommClose()
                picWait.Visible = False
                MsgBox(FailText & vbCrLf & vbCrLf & "Check settings ...", MsgBoxStyle.Information)
                pnlUsers.Visible = False
                If Plant.Contains("?") Then
                    cmdStart.Visible = False
                    cmdSettings.Visible = True
                    cmdSettings.Focus()
                Else
                    cmdSettings.Visible = AccessRight(myUser.power, 5)
                    cmdStart.Visible = True
                    cmdStart.Focus()
                End If
                pnlStart.Visible = True
                pnlStart.BringToFront()
            End If
        End If

    End Sub
	
	''' <summary>
	''' Derives a slot's status from its record. A setup user is active. A missing name or
	''' signature, or a power below operator, gives 0. A password shorter than 4 characters gives
	''' new; otherwise activation decides between inactive and active. For example, name and
	''' signature set, operator power and a 3-character password gives new, even when deactivated.
	''' </summary>
	Private Sub Setup_UserStatus(ByVal ii As Integer)
		
		On Error Resume Next
		
		If allUser(ii).power = power.pSetup Then
			allUser(ii).status = cUserActive
			Exit Sub
		End If
		
		Dim valid As Boolean = True
		If allUser(ii).username = "" Then
			valid = False
		End If
		If allUser(ii).signature = "" Then
			valid = False
		End If
		If allUser(ii).power < power.pOperator Then
			valid = False
		End If
		If Not valid Then
			allUser(ii).status = 0
			Exit Sub
		End If
		
		If allUser(ii).password.Length < 4 Then
			allUser(ii).status = cUserNew
			Exit Sub
		End If
		If Not allUser(ii).activated Then
			allUser(ii).status = cUserInactive
			Exit Sub
		End If
		If allUser(ii).activated Then
			allUser(ii).status = cUserActive
		End If
		
	End Sub
	
	''' <summary>
	''' Looks the trimmed name up in all ten slots, case-insensitively, stopping at the first match.
	''' Switching to another slot resets the password field, the automatic box and the countdown,
	''' and marks the user data modified. The match is copied into myUser. It is accepted for setup
	''' users and for the active, new-password and confirm states; a new user is accepted only when
	''' activated.
	''' </summary>
	Private Function Check_Username(ByVal name As String) As Boolean
		
		Dim user_found As Boolean = False
		Dim ii As Short
		Check_Username = False
		
		name = name.Trim()
		For ii = 0 To 9
			' An empty name matches nothing, so no slot is chosen and no note appears; the
			' function then returns False silently.
			If name <> "" Then
				If name.ToUpperInvariant = allUser(ii).username.ToUpperInvariant Then
					user_found = True
					Exit For
				End If
			End If
		Next ii
		
		If user_found Then
			' ii still holds the matching slot because the loop was left with Exit For.
			If usrLogin <> ii Then
				usrLogin = ii
				chkAutomatic.Checked = allUser(usrLogin).automatic
				txtPassword.Text = ""
				lbCnt.Visible = False
				Autostart = False
				USER_modified = True
			End If
			Call allUser_copy_to_myUser(usrLogin)
			If myUser.power = power.pSetup Then
				Check_Username = True
			Else
				Select Case myUser.status
					Case cUserActive
						Check_Username = True
					Case cUserNew
						' An activated new user must set a password now. The status changes only
						' in myUser here; Check_Password then updates the stored slot as the
						' change proceeds.
						If myUser.activated Then
							myUser.status = cUserNewPassword
							lbNote.Text = "Please enter a new password ... "
							lbNote.Visible = True
							Check_Username = True
						Else
							lbNote.Text = "User deactivated !   Ask the administrator ..."
							lbNote.Visible = True
						End If
					Case cUserNewPassword
						Check_Username = True
					Case cUserConfirmPassword
						Check_Username = True
					Case cUserInactive
						lbNote.Text = "User deactivated !   Ask the administrator ..."
						lbNote.Visible = True
				End Select
			End If
		ElseIf name <> "" Then
			lbNote.Text = "Username ? "
			lbNote.Visible = True
		End If
		
		' Any rejection clears the password and stops the countdown.
		If Not Check_Username Then
			txtPassword.Text = ""
			lbCnt.Visible = False
			Autostart = False
		End If
		
	End Function
	
	''' <summary>
	''' Accepts a password after trimming, with a length of 4 to 14; an empty entry returns False
	''' with no note. It succeeds for an active user whose stored password matches, or at the end of
	''' a successful change. A change takes two calls: the new-password state stores the entry and
	''' moves to confirm. In the confirm state a match activates the user, and a mismatch clears the
	''' password and restarts the change. Inactive states fall through and return False.
	''' </summary>
	Private Function Check_Password(ByVal password As String) As Boolean
		
		Check_Password = False
		password = password.Trim()
		If password = "" Then
		ElseIf (0 < password.Length) And (password.Length < 4) Then
			lbNote.Text = "Minimum length of password  =  4 characters ! "
			lbNote.Visible = True
		ElseIf 14 < password.Length Then
			lbNote.Text = "Maximum length of password  =  14 characters ! "
			lbNote.Visible = True
		ElseIf myUser.status = cUserNewPassword Then
			myUser.status = cUserConfirmPassword
			myUser.password = password
			allUser(usrLogin).status = cUserConfirmPassword
			allUser(usrLogin).password = password
			lbNote.Text = "Please confirm the new password ... "
			lbNote.Visible = True
		ElseIf myUser.status = cUserConfirmPassword Then
			' Both comparisons here ignore case: with a stored Abcd, the entry ABCD confirms,
			' because both sides are upper-cased.
			If (myUser.password = password) Or myUser.password.ToUpperInvariant = password.ToUpperInvariant Then
				myUser.status = cUserActive
				allUser(usrLogin).status = cUserActive
				allUser(usrLogin).password = password
				USER_modified = True
				Check_Password = True
			Else
				lbNote.Text = "Passwords are different !   Please enter a new password ... "
				lbNote.Visible = True
				myUser.status = cUserNewPassword
				myUser.password = ""
				allUser(usrLogin).status = cUserNewPassword
				allUser(usrLogin).password = ""
			End If
		ElseIf (myUser.status = cUserActive) And ((password = myUser.password) Or password.ToUpperInvariant = myUser.password.ToUpperInvariant) Then
			Check_Password = True
		ElseIf myUser.status = cUserActive Then
			lbNote.Text = "Password ?"
			lbNote.Visible = True
		End If
		
	End Function
	
	''' <summary>
	''' Builds the shared fonts and cell styles used by grids. Each style pairs one background with
	''' one text color and uses the same pair for selection, so a selected cell looks like an
	''' unselected one. The suffix _bold selects myFontBold, _left and _right set middle-left or
	''' middle-right alignment, and no suffix means centered regular text.
	''' </summary>
	Private Sub Setup_Styles()
		
		' The regular and bold fonts share the family and size of cmdStart's font, so changing
		' that button's font changes every style built from them.
		myFont = New System.Drawing.Font(cmdStart.Font, System.Drawing.FontStyle.Regular)
		myFontBold = New System.Drawing.Font(cmdStart.Font, System.Drawing.FontStyle.Bold)
		' myFontCourier follows lbCourier's font, and the curve-selection font is the bold form of
		' K_MAIN's lbFont.
		myFontCourier = New System.Drawing.Font(lbCourier.Font, System.Drawing.FontStyle.Regular)
		myFontCurveSelect = New System.Drawing.Font(K_MAIN.lbFont.Font, System.Drawing.FontStyle.Bold)
		
		Dim ContextBright As Single
		ContextBright = System.Drawing.SystemColors.Control.GetBrightness
		Dim BrightUP As Single
		Dim BrightDOWN As Single
		BrightUP = 1.04F * ContextBright
		BrightDOWN = 0.96F * ContextBright
		
		Dim ll As Integer
		' LMixGray and MixGray are set from these fixed levels: 242 for the lighter gray, 220 for
		' the darker.
		Dim hightGRAY As Integer = 242
		Dim lightGRAY As Integer = 220
		For ll = 255 To 0 Step -1
			If Color.FromArgb(ll, ll, ll).GetBrightness < BrightUP Then Exit For
		Next ll
        LMixGray = Color.FromArgb(hightGRAY, hightGRAY, hightGRAY)
        For ll = 255 To 0 Step -1
			If Color.FromArgb(ll, ll, ll).GetBrightness < BrightDOWN Then Exit For
		Next ll
        MixGray = Color.FromArgb(lightGRAY, lightGRAY, lightGRAY)
		
		' The empty styles use the form color BackCol, and the dark variant uses ShadowCol.
		Style_empty = New System.Windows.Forms.DataGridViewCellStyle
		Style_empty.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_empty.BackColor = BackCol
		Style_empty.ForeColor = black
		Style_empty.SelectionBackColor = BackCol
		Style_empty.SelectionForeColor = black
		Style_empty.Font = myFont
		
		Style_empty_dark = New System.Windows.Forms.DataGridViewCellStyle
		Style_empty_dark.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_empty_dark.BackColor = ShadowCol
		Style_empty_dark.ForeColor = black
		Style_empty_dark.SelectionBackColor = ShadowCol
		Style_empty_dark.SelectionForeColor = black
		Style_empty_dark.Font = myFont
		
		Style_empty_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_empty_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_empty_bold.BackColor = BackCol
		Style_empty_bold.ForeColor = black
		Style_empty_bold.SelectionBackColor = BackCol
		Style_empty_bold.SelectionForeColor = black
		Style_empty_bold.Font = myFontBold
		
		Style_empty_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_empty_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_empty_right.BackColor = BackCol
		Style_empty_right.ForeColor = black
		Style_empty_right.SelectionBackColor = BackCol
		Style_empty_right.SelectionForeColor = black
		Style_empty_right.Font = myFont
		
		Style_empty_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_empty_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_empty_left.BackColor = BackCol
		Style_empty_left.ForeColor = black
		Style_empty_left.SelectionBackColor = BackCol
		Style_empty_left.SelectionForeColor = black
		Style_empty_left.Font = myFont
		
		' The light and window styles take system colors, so they follow the Windows color scheme.
		Style_empty_light = New System.Windows.Forms.DataGridViewCellStyle
		Style_empty_light.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_empty_light.BackColor = SystemColors.ControlLight
		Style_empty_light.ForeColor = black
		Style_empty_light.SelectionBackColor = SystemColors.ControlLight
		Style_empty_light.SelectionForeColor = black
		Style_empty_light.Font = myFont
		
		Style_window = New System.Windows.Forms.DataGridViewCellStyle
		Style_window.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_window.BackColor = SystemColors.Window
		Style_window.ForeColor = black
		Style_window.SelectionBackColor = SystemColors.Window
		Style_window.SelectionForeColor = black
		Style_window.Font = myFont
		
		Style_window_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_window_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_window_bold.BackColor = SystemColors.Window
		Style_window_bold.ForeColor = black
		Style_window_bold.SelectionBackColor = SystemColors.Window
		Style_window_bold.SelectionForeColor = black
		Style_window_bold.Font = myFontBold
		
		Style_window_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_window_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_window_right.BackColor = SystemColors.Window
		Style_window_right.ForeColor = black
		Style_window_right.SelectionBackColor = SystemColors.Window
		Style_window_right.SelectionForeColor = black
		Style_window_right.Font = myFont
		
		Style_window_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_window_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_window_left.BackColor = SystemColors.Window
		Style_window_left.ForeColor = black
		Style_window_left.SelectionBackColor = SystemColors.Window
		Style_window_left.SelectionForeColor = black
		Style_window_left.Font = myFont
		
		' Header styles put white text on ShadowCol.
		Style_header = New System.Windows.Forms.DataGridViewCellStyle
		Style_header.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_header.BackColor = ShadowCol
		Style_header.ForeColor = white
		Style_header.SelectionBackColor = ShadowCol
		Style_header.SelectionForeColor = white
		Style_header.Font = myFont
		
		Style_header_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_header_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_header_left.BackColor = ShadowCol
		Style_header_left.ForeColor = white
		Style_header_left.SelectionBackColor = ShadowCol
		Style_header_left.SelectionForeColor = white
		Style_header_left.Font = myFont
		
		Style_header_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_header_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_header_bold.BackColor = ShadowCol
		Style_header_bold.ForeColor = white
		Style_header_bold.SelectionBackColor = ShadowCol
		Style_header_bold.SelectionForeColor = white
		Style_header_bold.Font = myFontBold
		
		Style_header_bold_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_header_bold_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_header_bold_left.BackColor = ShadowCol
		Style_header_bold_left.ForeColor = white
		Style_header_bold_left.SelectionBackColor = ShadowCol
		Style_header_bold_left.SelectionForeColor = white
		Style_header_bold_left.Font = myFontBold
		
		' The yellow, green, white, orange and gray families below repeat the same pattern with
		' other backgrounds. Only Style_yellow_blue, Style_Lyellow_blue and Style_white_blue use
		' blue text.
		Style_yellow = New System.Windows.Forms.DataGridViewCellStyle
		Style_yellow.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_yellow.BackColor = MixYellow
		Style_yellow.ForeColor = black
		Style_yellow.SelectionBackColor = MixYellow
		Style_yellow.SelectionForeColor = black
		Style_yellow.Font = myFont
		
		Style_yellow_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_yellow_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_yellow_right.BackColor = MixYellow
		Style_yellow_right.ForeColor = black
		Style_yellow_right.SelectionBackColor = MixYellow
		Style_yellow_right.SelectionForeColor = black
		Style_yellow_right.Font = myFont
		
		Style_yellow_bold_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_yellow_bold_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_yellow_bold_right.BackColor = MixYellow
		Style_yellow_bold_right.ForeColor = black
		Style_yellow_bold_right.SelectionBackColor = MixYellow
		Style_yellow_bold_right.SelectionForeColor = black
		Style_yellow_bold_right.Font = myFontBold
		
		Style_yellow_blue = New System.Windows.Forms.DataGridViewCellStyle
		Style_yellow_blue.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_yellow_blue.BackColor = MixYellow
		Style_yellow_blue.ForeColor = blue
		Style_yellow_blue.SelectionBackColor = MixYellow
		Style_yellow_blue.SelectionForeColor = blue
		Style_yellow_blue.Font = myFont
		
		Style_yellow_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_yellow_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_yellow_left.BackColor = MixYellow
		Style_yellow_left.ForeColor = black
		Style_yellow_left.SelectionBackColor = MixYellow
		Style_yellow_left.SelectionForeColor = black
		Style_yellow_left.Font = myFont
		
		Style_yellow_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_yellow_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_yellow_bold.BackColor = MixYellow
		Style_yellow_bold.ForeColor = black
		Style_yellow_bold.SelectionBackColor = MixYellow
		Style_yellow_bold.SelectionForeColor = black
		Style_yellow_bold.Font = myFontBold
		
		Style_yellow_bold_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_yellow_bold_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_yellow_bold_left.BackColor = MixYellow
		Style_yellow_bold_left.ForeColor = black
		Style_yellow_bold_left.SelectionBackColor = MixYellow
		Style_yellow_bold_left.SelectionForeColor = black
		Style_yellow_bold_left.Font = myFontBold
		
		Style_Lyellow = New System.Windows.Forms.DataGridViewCellStyle
		Style_Lyellow.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_Lyellow.BackColor = LLMixYellow
		Style_Lyellow.ForeColor = black
		Style_Lyellow.SelectionBackColor = LLMixYellow
		Style_Lyellow.SelectionForeColor = black
		Style_Lyellow.Font = myFont
		
		Style_Lyellow_blue = New System.Windows.Forms.DataGridViewCellStyle
		Style_Lyellow_blue.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_Lyellow_blue.BackColor = LLMixYellow
		Style_Lyellow_blue.ForeColor = blue
		Style_Lyellow_blue.SelectionBackColor = LLMixYellow
		Style_Lyellow_blue.SelectionForeColor = blue
		Style_Lyellow_blue.Font = myFont
		
		Style_Lyellow_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_Lyellow_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_Lyellow_left.BackColor = LLMixYellow
		Style_Lyellow_left.ForeColor = black
		Style_Lyellow_left.SelectionBackColor = LLMixYellow
		Style_Lyellow_left.SelectionForeColor = black
		Style_Lyellow_left.Font = myFont
		
		Style_Lyellow_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_Lyellow_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_Lyellow_right.BackColor = LLMixYellow
		Style_Lyellow_right.ForeColor = black
		Style_Lyellow_right.SelectionBackColor = LLMixYellow
		Style_Lyellow_right.SelectionForeColor = black
		Style_Lyellow_right.Font = myFont
		
		Style_Lyellow_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_Lyellow_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_Lyellow_bold.BackColor = LLMixYellow
		Style_Lyellow_bold.ForeColor = black
		Style_Lyellow_bold.SelectionBackColor = LLMixYellow
		Style_Lyellow_bold.SelectionForeColor = black
		Style_Lyellow_bold.Font = myFontBold
		
		Style_Lyellow_bold_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_Lyellow_bold_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_Lyellow_bold_left.BackColor = LLMixYellow
		Style_Lyellow_bold_left.ForeColor = black
		Style_Lyellow_bold_left.SelectionBackColor = LLMixYellow
		Style_Lyellow_bold_left.SelectionForeColor = black
		Style_Lyellow_bold_left.Font = myFontBold
		
		' The _ok and _fail styles use bold dark green or red text on the light yellow background.
		Style_Lyellow_ok = New System.Windows.Forms.DataGridViewCellStyle
		Style_Lyellow_ok.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_Lyellow_ok.BackColor = LLMixYellow
		Style_Lyellow_ok.ForeColor = dgreen
		Style_Lyellow_ok.SelectionBackColor = LLMixYellow
		Style_Lyellow_ok.SelectionForeColor = dgreen
		Style_Lyellow_ok.Font = myFontBold
		
		Style_Lyellow_fail = New System.Windows.Forms.DataGridViewCellStyle
		Style_Lyellow_fail.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_Lyellow_fail.BackColor = LLMixYellow
		Style_Lyellow_fail.ForeColor = red
		Style_Lyellow_fail.SelectionBackColor = LLMixYellow
		Style_Lyellow_fail.SelectionForeColor = red
		Style_Lyellow_fail.Font = myFontBold
		
		Style_green = New System.Windows.Forms.DataGridViewCellStyle
		Style_green.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_green.BackColor = LMixGreen
		Style_green.ForeColor = black
		Style_green.SelectionBackColor = LMixGreen
		Style_green.SelectionForeColor = black
		Style_green.Font = myFont
		
		Style_green_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_green_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_green_bold.BackColor = LMixGreen
		Style_green_bold.ForeColor = black
		Style_green_bold.SelectionBackColor = LMixGreen
		Style_green_bold.SelectionForeColor = black
		Style_green_bold.Font = myFontBold
		
		Style_green_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_green_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_green_right.BackColor = LMixGreen
		Style_green_right.ForeColor = black
		Style_green_right.SelectionBackColor = LMixGreen
		Style_green_right.SelectionForeColor = black
		Style_green_right.Font = myFont
		
		Style_green_bold_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_green_bold_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_green_bold_right.BackColor = LMixGreen
		Style_green_bold_right.ForeColor = black
		Style_green_bold_right.SelectionBackColor = LMixGreen
		Style_green_bold_right.SelectionForeColor = black
		Style_green_bold_right.Font = myFontBold
		
		Style_Lgreen = New System.Windows.Forms.DataGridViewCellStyle
		Style_Lgreen.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_Lgreen.BackColor = LLMixGreen
		Style_Lgreen.ForeColor = black
		Style_Lgreen.SelectionBackColor = LLMixGreen
		Style_Lgreen.SelectionForeColor = black
		Style_Lgreen.Font = myFont
		
		Style_Lgreen_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_Lgreen_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_Lgreen_right.BackColor = LLMixGreen
		Style_Lgreen_right.ForeColor = black
		Style_Lgreen_right.SelectionBackColor = LLMixGreen
		Style_Lgreen_right.SelectionForeColor = black
		Style_Lgreen_right.Font = myFont
		
		Style_white = New System.Windows.Forms.DataGridViewCellStyle
		Style_white.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_white.BackColor = white
		Style_white.ForeColor = black
		Style_white.SelectionBackColor = white
		Style_white.SelectionForeColor = black
		Style_white.Font = myFont
		
		Style_white_blue = New System.Windows.Forms.DataGridViewCellStyle
		Style_white_blue.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_white_blue.BackColor = white
		Style_white_blue.ForeColor = blue
		Style_white_blue.SelectionBackColor = white
		Style_white_blue.SelectionForeColor = blue
		Style_white_blue.Font = myFont
		
		Style_white_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_white_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_white_left.BackColor = white
		Style_white_left.ForeColor = black
		Style_white_left.SelectionBackColor = white
		Style_white_left.SelectionForeColor = black
		Style_white_left.Font = myFont
		
		Style_white_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_white_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_white_bold.BackColor = white
		Style_white_bold.ForeColor = black
		Style_white_bold.SelectionBackColor = white
		Style_white_bold.SelectionForeColor = black
		Style_white_bold.Font = myFontBold
		
		Style_white_bold_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_white_bold_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_white_bold_left.BackColor = white
		Style_white_bold_left.ForeColor = black
		Style_white_bold_left.SelectionBackColor = white
		Style_white_bold_left.SelectionForeColor = black
		Style_white_bold_left.Font = myFontBold
		
		Style_white_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_white_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_white_right.BackColor = white
		Style_white_right.ForeColor = black
		Style_white_right.SelectionBackColor = white
		Style_white_right.SelectionForeColor = black
		Style_white_right.Font = myFont
		
		Style_orange = New System.Windows.Forms.DataGridViewCellStyle
		Style_orange.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_orange.BackColor = MixOrange
		Style_orange.ForeColor = black
		Style_orange.SelectionBackColor = MixOrange
		Style_orange.SelectionForeColor = black
		Style_orange.Font = myFont
		
		Style_orange_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_orange_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_orange_bold.BackColor = MixOrange
		Style_orange_bold.ForeColor = black
		Style_orange_bold.SelectionBackColor = MixOrange
		Style_orange_bold.SelectionForeColor = black
		Style_orange_bold.Font = myFontBold
		
		Style_orange_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_orange_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_orange_right.BackColor = MixOrange
		Style_orange_right.ForeColor = black
		Style_orange_right.SelectionBackColor = MixOrange
		Style_orange_right.SelectionForeColor = black
		Style_orange_right.Font = myFont
		
		Style_orange_bold_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_orange_bold_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_orange_bold_right.BackColor = MixOrange
		Style_orange_bold_right.ForeColor = black
		Style_orange_bold_right.SelectionBackColor = MixOrange
		Style_orange_bold_right.SelectionForeColor = black
		Style_orange_bold_right.Font = myFontBold
		
		' Style_gray uses LMixGray (242), and the Dgray styles use the darker MixGray (220) set
		' above.
		Style_gray = New System.Windows.Forms.DataGridViewCellStyle
		Style_gray.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_gray.BackColor = LMixGray
		Style_gray.ForeColor = black
		Style_gray.SelectionBackColor = LMixGray
		Style_gray.SelectionForeColor = black
		Style_gray.Font = myFont
		
		Style_gray_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_gray_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_gray_bold.BackColor = LMixGray
		Style_gray_bold.ForeColor = black
		Style_gray_bold.SelectionBackColor = LMixGray
		Style_gray_bold.SelectionForeColor = black
		Style_gray_bold.Font = myFontBold
		
		Style_gray_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_gray_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_gray_left.BackColor = LMixGray
		Style_gray_left.ForeColor = black
		Style_gray_left.SelectionBackColor = LMixGray
		Style_gray_left.SelectionForeColor = black
		Style_gray_left.Font = myFont
		
		Style_gray_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_gray_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_gray_right.BackColor = LMixGray
		Style_gray_right.ForeColor = black
		Style_gray_right.SelectionBackColor = LMixGray
		Style_gray_right.SelectionForeColor = black
		Style_gray_right.Font = myFont
		
		Style_gray_bold_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_gray_bold_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_gray_bold_right.BackColor = LMixGray
		Style_gray_bold_right.ForeColor = black
		Style_gray_bold_right.SelectionBackColor = LMixGray
		Style_gray_bold_right.SelectionForeColor = black
		Style_gray_bold_right.Font = myFontBold
		
		Style_Dgray = New System.Windows.Forms.DataGridViewCellStyle
		Style_Dgray.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_Dgray.BackColor = MixGray
		Style_Dgray.ForeColor = black
		Style_Dgray.SelectionBackColor = MixGray
		Style_Dgray.SelectionForeColor = black
		Style_Dgray.Font = myFont
		
		Style_Dgray_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_Dgray_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_Dgray_right.BackColor = MixGray
		Style_Dgray_right.ForeColor = black
		Style_Dgray_right.SelectionBackColor = MixGray
		Style_Dgray_right.SelectionForeColor = black
		Style_Dgray_right.Font = myFont
		
		' The selected and unselected curve styles swap gradientBegin and gradientEnd between
		' background and text, so the two states invert each other.
		Style_curve_selected = New System.Windows.Forms.DataGridViewCellStyle
		Style_curve_selected.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_curve_selected.BackColor = gradientEnd
		Style_curve_selected.ForeColor = gradientBegin
		Style_curve_selected.SelectionBackColor = gradientEnd
		Style_curve_selected.SelectionForeColor = gradientBegin
		Style_curve_selected.Font = myFontCurveSelect
		
		Style_curve_unselected = New System.Windows.Forms.DataGridViewCellStyle
		Style_curve_unselected.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_curve_unselected.BackColor = gradientBegin
		Style_curve_unselected.ForeColor = gradientEnd
		Style_curve_unselected.SelectionBackColor = gradientBegin
		Style_curve_unselected.SelectionForeColor = gradientEnd
		Style_curve_unselected.Font = myFontCurveSelect
		
		' In the Test, Prop and Cali families, the H styles use white text and the L, V and W
		' styles black, apart from the blue, _ok and _fail variants.
		Style_TestH = New System.Windows.Forms.DataGridViewCellStyle
		Style_TestH.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_TestH.BackColor = TestH
		Style_TestH.ForeColor = white
		Style_TestH.SelectionBackColor = TestH
		Style_TestH.SelectionForeColor = white
		Style_TestH.Font = myFont
		
		Style_TestH_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_TestH_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_TestH_left.BackColor = TestH
		Style_TestH_left.ForeColor = white
		Style_TestH_left.SelectionBackColor = TestH
		Style_TestH_left.SelectionForeColor = white
		Style_TestH_left.Font = myFont
		
		Style_TestH_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_TestH_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_TestH_bold.BackColor = TestH
		Style_TestH_bold.ForeColor = white
		Style_TestH_bold.SelectionBackColor = TestH
		Style_TestH_bold.SelectionForeColor = white
		Style_TestH_bold.Font = myFontBold
		
		Style_TestH_bold_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_TestH_bold_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_TestH_bold_left.BackColor = TestH
		Style_TestH_bold_left.ForeColor = white
		Style_TestH_bold_left.SelectionBackColor = TestH
		Style_TestH_bold_left.SelectionForeColor = white
		Style_TestH_bold_left.Font = myFontBold
		
		Style_TestL = New System.Windows.Forms.DataGridViewCellStyle
		Style_TestL.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_TestL.BackColor = TestL
		Style_TestL.ForeColor = black
		Style_TestL.SelectionBackColor = TestL
		Style_TestL.SelectionForeColor = black
		Style_TestL.Font = myFont
		
		Style_TestL_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_TestL_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_TestL_left.BackColor = TestL
		Style_TestL_left.ForeColor = black
		Style_TestL_left.SelectionBackColor = TestL
		Style_TestL_left.SelectionForeColor = black
		Style_TestL_left.Font = myFont
		
		Style_TestL_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_TestL_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_TestL_bold.BackColor = TestL
		Style_TestL_bold.ForeColor = black
		Style_TestL_bold.SelectionBackColor = TestL
		Style_TestL_bold.SelectionForeColor = black
		Style_TestL_bold.Font = myFontBold
		
		Style_TestL_bold_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_TestL_bold_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_TestL_bold_left.BackColor = TestL
		Style_TestL_bold_left.ForeColor = black
		Style_TestL_bold_left.SelectionBackColor = TestL
		Style_TestL_bold_left.SelectionForeColor = black
		Style_TestL_bold_left.Font = myFontBold
		
		Style_TestV = New System.Windows.Forms.DataGridViewCellStyle
		Style_TestV.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_TestV.BackColor = TestV
		Style_TestV.ForeColor = black
		Style_TestV.SelectionBackColor = TestV
		Style_TestV.SelectionForeColor = black
		Style_TestV.Font = myFont
		
		Style_TestV_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_TestV_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_TestV_left.BackColor = TestV
		Style_TestV_left.ForeColor = black
		Style_TestV_left.SelectionBackColor = TestV
		Style_TestV_left.SelectionForeColor = black
		Style_TestV_left.Font = myFont
		
		Style_TestV_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_TestV_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_TestV_bold.BackColor = TestV
		Style_TestV_bold.ForeColor = black
		Style_TestV_bold.SelectionBackColor = TestV
		Style_TestV_bold.SelectionForeColor = black
		Style_TestV_bold.Font = myFontBold
		
		Style_TestV_bold_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_TestV_bold_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_TestV_bold_left.BackColor = TestV
		Style_TestV_bold_left.ForeColor = black
		Style_TestV_bold_left.SelectionBackColor = TestV
		Style_TestV_bold_left.SelectionForeColor = black
		Style_TestV_bold_left.Font = myFontBold
		
		Style_TestW = New System.Windows.Forms.DataGridViewCellStyle
		Style_TestW.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_TestW.BackColor = TestW
		Style_TestW.ForeColor = black
		Style_TestW.SelectionBackColor = TestW
		Style_TestW.SelectionForeColor = black
		Style_TestW.Font = myFont
		
		Style_PropH = New System.Windows.Forms.DataGridViewCellStyle
		Style_PropH.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_PropH.BackColor = PropH
		Style_PropH.ForeColor = white
		Style_PropH.SelectionBackColor = PropH
		Style_PropH.SelectionForeColor = white
		Style_PropH.Font = myFont
		
		Style_PropH_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_PropH_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_PropH_left.BackColor = PropH
		Style_PropH_left.ForeColor = white
		Style_PropH_left.SelectionBackColor = PropH
		Style_PropH_left.SelectionForeColor = white
		Style_PropH_left.Font = myFont
		
		Style_PropH_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_PropH_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_PropH_bold.BackColor = PropH
		Style_PropH_bold.ForeColor = white
		Style_PropH_bold.SelectionBackColor = PropH
		Style_PropH_bold.SelectionForeColor = white
		Style_PropH_bold.Font = myFontBold
		
		Style_PropL = New System.Windows.Forms.DataGridViewCellStyle
		Style_PropL.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_PropL.BackColor = PropL
		Style_PropL.ForeColor = black
		Style_PropL.SelectionBackColor = PropL
		Style_PropL.SelectionForeColor = black
		Style_PropL.Font = myFont
		
		Style_PropL_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_PropL_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_PropL_left.BackColor = PropL
		Style_PropL_left.ForeColor = black
		Style_PropL_left.SelectionBackColor = PropL
		Style_PropL_left.SelectionForeColor = black
		Style_PropL_left.Font = myFont
		
		Style_PropL_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_PropL_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_PropL_bold.BackColor = PropL
		Style_PropL_bold.ForeColor = black
		Style_PropL_bold.SelectionBackColor = PropL
		Style_PropL_bold.SelectionForeColor = black
		Style_PropL_bold.Font = myFontBold
		
		Style_PropV = New System.Windows.Forms.DataGridViewCellStyle
		Style_PropV.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_PropV.BackColor = PropV
		Style_PropV.ForeColor = black
		Style_PropV.SelectionBackColor = PropV
		Style_PropV.SelectionForeColor = black
		Style_PropV.Font = myFont
		
		Style_PropV_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_PropV_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_PropV_left.BackColor = PropV
		Style_PropV_left.ForeColor = black
		Style_PropV_left.SelectionBackColor = PropV
		Style_PropV_left.SelectionForeColor = black
		Style_PropV_left.Font = myFont
		
		Style_PropV_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_PropV_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_PropV_bold.BackColor = PropV
		Style_PropV_bold.ForeColor = black
		Style_PropV_bold.SelectionBackColor = PropV
		Style_PropV_bold.SelectionForeColor = black
		Style_PropV_bold.Font = myFontBold
		
		Style_PropL_blue = New System.Windows.Forms.DataGridViewCellStyle
		Style_PropL_blue.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_PropL_blue.BackColor = PropL
		Style_PropL_blue.ForeColor = blue
		Style_PropL_blue.SelectionBackColor = PropL
		Style_PropL_blue.SelectionForeColor = blue
		Style_PropL_blue.Font = myFont
		
		Style_PropV_blue = New System.Windows.Forms.DataGridViewCellStyle
		Style_PropV_blue.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_PropV_blue.BackColor = PropV
		Style_PropV_blue.ForeColor = blue
		Style_PropV_blue.SelectionBackColor = PropV
		Style_PropV_blue.SelectionForeColor = blue
		Style_PropV_blue.Font = myFont
		
		Style_CaliH = New System.Windows.Forms.DataGridViewCellStyle
		Style_CaliH.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_CaliH.BackColor = CaliH
		Style_CaliH.ForeColor = white
		Style_CaliH.SelectionBackColor = CaliH
		Style_CaliH.SelectionForeColor = white
		Style_CaliH.Font = myFont
		
		Style_CaliH_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_CaliH_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_CaliH_left.BackColor = CaliH
		Style_CaliH_left.ForeColor = white
		Style_CaliH_left.SelectionBackColor = CaliH
		Style_CaliH_left.SelectionForeColor = white
		Style_CaliH_left.Font = myFont
		
		Style_CaliH_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_CaliH_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_CaliH_bold.BackColor = CaliH
		Style_CaliH_bold.ForeColor = white
		Style_CaliH_bold.SelectionBackColor = CaliH
		Style_CaliH_bold.SelectionForeColor = white
		Style_CaliH_bold.Font = myFontBold
		
		Style_CaliL = New System.Windows.Forms.DataGridViewCellStyle
		Style_CaliL.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_CaliL.BackColor = CaliL
		Style_CaliL.ForeColor = black
		Style_CaliL.SelectionBackColor = CaliL
		Style_CaliL.SelectionForeColor = black
		Style_CaliL.Font = myFont
		
		Style_CaliL_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_CaliL_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_CaliL_left.BackColor = CaliL
		Style_CaliL_left.ForeColor = black
		Style_CaliL_left.SelectionBackColor = CaliL
		Style_CaliL_left.SelectionForeColor = black
		Style_CaliL_left.Font = myFont
		
		Style_CaliL_right = New System.Windows.Forms.DataGridViewCellStyle
		Style_CaliL_right.Alignment = DataGridViewContentAlignment.MiddleRight
		Style_CaliL_right.BackColor = CaliL
		Style_CaliL_right.ForeColor = black
		Style_CaliL_right.SelectionBackColor = CaliL
		Style_CaliL_right.SelectionForeColor = black
		Style_CaliL_right.Font = myFont
		
		Style_CaliL_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_CaliL_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_CaliL_bold.BackColor = CaliL
		Style_CaliL_bold.ForeColor = black
		Style_CaliL_bold.SelectionBackColor = CaliL
		Style_CaliL_bold.SelectionForeColor = black
		Style_CaliL_bold.Font = myFontBold
		
		Style_CaliV = New System.Windows.Forms.DataGridViewCellStyle
		Style_CaliV.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_CaliV.BackColor = CaliV
		Style_CaliV.ForeColor = black
		Style_CaliV.SelectionBackColor = CaliV
		Style_CaliV.SelectionForeColor = black
		Style_CaliV.Font = myFont
		
		Style_CaliV_left = New System.Windows.Forms.DataGridViewCellStyle
		Style_CaliV_left.Alignment = DataGridViewContentAlignment.MiddleLeft
		Style_CaliV_left.BackColor = CaliV
		Style_CaliV_left.ForeColor = black
		Style_CaliV_left.SelectionBackColor = CaliV
		Style_CaliV_left.SelectionForeColor = black
		Style_CaliV_left.Font = myFont
		
		Style_CaliV_bold = New System.Windows.Forms.DataGridViewCellStyle
		Style_CaliV_bold.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_CaliV_bold.BackColor = CaliV
		Style_CaliV_bold.ForeColor = black
		Style_CaliV_bold.SelectionBackColor = CaliV
		Style_CaliV_bold.SelectionForeColor = black
		Style_CaliV_bold.Font = myFontBold
		
		' Style_CaliV_ok and Style_CaliV_fail mark results with bold dark green or red text on
		' CaliV.
		Style_CaliV_ok = New System.Windows.Forms.DataGridViewCellStyle
		Style_CaliV_ok.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_CaliV_ok.BackColor = CaliV
		Style_CaliV_ok.ForeColor = dgreen
		Style_CaliV_ok.SelectionBackColor = CaliV
		Style_CaliV_ok.SelectionForeColor = dgreen
		Style_CaliV_ok.Font = myFontBold
		
		Style_CaliV_fail = New System.Windows.Forms.DataGridViewCellStyle
		Style_CaliV_fail.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_CaliV_fail.BackColor = CaliV
		Style_CaliV_fail.ForeColor = red
		Style_CaliV_fail.SelectionBackColor = CaliV
		Style_CaliV_fail.SelectionForeColor = red
		Style_CaliV_fail.Font = myFontBold
		
		Style_CaliW = New System.Windows.Forms.DataGridViewCellStyle
		Style_CaliW.Alignment = DataGridViewContentAlignment.MiddleCenter
		Style_CaliW.BackColor = CaliW
		Style_CaliW.ForeColor = black
		Style_CaliW.SelectionBackColor = CaliW
		Style_CaliW.SelectionForeColor = black
		Style_CaliW.Font = myFont
		
	End Sub
	
	''' <summary>
	''' Refreshes slots 1 to 9 like Check_User, but only resets usrLogin to 0 when no slot is new or
	''' active. A current choice that is no longer usable is otherwise kept as it is. myUser is then
	''' reloaded from usrLogin.
	''' </summary>
	Private Sub Check_for_valid_User()
		
		Dim ii As Short
		Dim found As Boolean = False
		
		For ii = 1 To 9
			Call Setup_UserStatus(ii)
			If (allUser(ii).status = cUserNew) Or (allUser(ii).status = cUserActive) Then
				found = True
			End If
		Next ii
		If Not found Then
			usrLogin = 0
		End If
		Call allUser_copy_to_myUser(usrLogin)
	End Sub
End Class
