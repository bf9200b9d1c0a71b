' A settings form that reads a device's stored record (serial number, unit, setup and check dates
' and two-letter names) over K_COMM, shows it, lets permitted users edit it, and writes it back.
' K_SETUP_Load sets TestStep to 0. After that, each Trigger.BackColorChanged event runs one step
' of a state machine. The machine runs RAM and EPROM self-tests, reads the firmware version, then
' fills Qs from the device and decodes it into the text fields. Cmd_Update_Click only validates
' and packs the fields into Qs, then sets TestStep to 100. The same handler sends the values and
' afterwards reads them back.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class K_SETUP
    Inherits System.Windows.Forms.Form

    'Sonde  EEPROM (StoreName)
    Const cSerial_high As Integer = 1
    Const cSerial_low As Integer = 2
    Const cUnit As Integer = 3
    Const cSetup_ddmm As Integer = 4
    Const cSetup_yy As Integer = 5
    Const cSetup_Name As Integer = 6 '1.char + 2.char
    Const cCheck_ddmm As Integer = 7
    Const cCheck_yy As Integer = 8
    Const cCheck_Name As Integer = 9 '1.char + 2.char

    ''' <summary>
    ''' Holds K_GBL.psw while the form is open and is put back in K_SETUP_FormClosed.
    ''' </summary>
    Dim prev_psw As Short
    Dim NSerial As String
    Dim NUnit As String
    Dim NDate As String
    Dim NName As String
    Dim SDate As String
    Dim SName As String
    ''' <summary>
    ''' Slots 1 to 10 are moved in both directions and slot 0 is never used. Slot 10 is transferred
    ''' but has no named meaning here.
    ''' </summary>
    Dim Qs(10) As Integer

    ''' <summary>
    ''' The state machine position: 0 to 6 self-tests and version, 20 to 31 read, 100 to 110 write.
    ''' The value -1 matches no case, so the machine idles.
    ''' </summary>
    Dim TestStep As Integer
    Dim FormLoaded As Boolean = False
    ''' <summary>
    ''' Stays False until the first read finishes, so TextChanged events raised while loading do not
    ''' show the Update button.
    ''' </summary>
    Dim DataLoaded As Boolean = False

    Private Sub K_SETUP_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        prev_psw = K_GBL.psw
        K_GBL.psw = 130
        FormLoaded = False
        DataLoaded = False
        Me.Top = K_USER.MainTop
        Me.Left = K_GBL.MainRight - Me.Width
        K_SUBS.Init_Panel(pnlCmd, False)
        If K_USER.HelpLang = 1 Then
            Me.ToolTip1.SetToolTip(cmd_now_setup, " heutiges Datum ")
            Me.ToolTip1.SetToolTip(cmd_now_check, " heutiges Datum ")
            Me.ToolTip1.SetToolTip(cmd_Update, " Werte in der Apparatur speichern ")
            Me.ToolTip1.SetToolTip(ComIcon, " keine Verbindung ")
        End If
        ' Runs before any data arrives, so the fields show the initial values and get the
        ' read-only rights of the current user.
        Refresh_Fields()
        ' Makes the next trigger begin with the self-test at step 0.
        TestStep = 0
        K_COMM.comm = 1
        FormLoaded = True
    End Sub
    Protected Overrides Sub OnKeyDown(ByVal kea As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As System.Windows.Forms.Keys = kea.KeyCode
        ' Closing here still goes through K_SETUP_FormClosing, so the unsaved-edit prompt still
        ' applies.
        If KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
    Private Sub K_SETUP_FormClosing(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Update is visible only after an edit since the last load or write, so it serves as the
        ' unsaved-changes flag.
        If Cmd_Update.Visible Then
            If MsgBox("Setup changed !" & vbCr & "Quit anyway ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub K_SETUP_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        lb_RAM.ForeColor = K_GBL.black
        lb_EPROM.ForeColor = K_GBL.black
        lb_RAM.Text = "?"
        lb_EPROM.Text = "?"
        lb_Version.Text = "?"
        TestStep = 0
        FormLoaded = False
        K_GBL.psw = prev_psw
    End Sub

    Private Sub Cmd_now_setup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_now_setup.Click
        ' "ddmmyy" gives six digits, for example "240203". QSDate_to_Text turns this into a short
        ' date for display.
        NDate = VB6.Format(Now(), "ddmmyy")
        txtDate_setup.Text = QSDate_to_Text(NDate)
        K_GBL.complete = False
    End Sub

	Private Sub Cmd_now_check_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_now_check.Click
        SDate = VB6.Format(Now(), "ddmmyy")
        txtDate_check.Text = QSDate_to_Text(SDate)
		K_GBL.complete = False
	End Sub

	Private Sub Cmd_Update_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Update.Click
		'updates the EEPROM of  Apparatur
		On Error Resume Next
		' Each check shows a message and exits with TestStep unchanged, so nothing is sent unless
		' every field passes.
		NSerial = Trim(txtSerial.Text)
		If Val(NSerial) = 0 Then
			MsgBox("serial no  ...  ?  ", MsgBoxStyle.Information, "check")
			Exit Sub
		End If
		NUnit = Trim(txtUnit.Text)
		If Val(NUnit) = 0 Then
			MsgBox("unit  ...  ?       ", MsgBoxStyle.Information, "check")
			Exit Sub
		End If
		NName = UCase(Trim(txtName_setup.Text))
		If NName = "" Then
			MsgBox("first setup by  ...  ?", MsgBoxStyle.Information, "check")
			Exit Sub
		End If
		If Len(NName) > 2 Then
			MsgBox("first setup by  ...  ?" & vbCrLf & "2 characters only", MsgBoxStyle.Information, "check")
			Exit Sub
		End If
		' Keeping each character code at or below 99 lets QSName_to_Integer pack the name as
		' 100*first+second. A one-letter name such as "A" is stored as 6565 and reads back as
		' "AA".
		If Asc(Strings.Left(NName, 1)) > 99 Or Asc(Strings.Right(NName, 1)) > 99 Then
			MsgBox("first setup by  ...  ?", MsgBoxStyle.Information, "check")
			Exit Sub
		End If
		' On Error Resume Next is active, so Err.Number is the only sign that CDate or Format
		' failed.
		If IsDate(txtDate_setup.Text) Then
			NDate = VB6.Format(CDate(txtDate_setup.Text), "ddmmyy")
			If Err.Number <> 0 Then
				MsgBox("date of setup  ...  ?", MsgBoxStyle.Information, "check")
				Exit Sub
			End If
        Else
            MsgBox("date of setup  ...  ?", MsgBoxStyle.Information, "check")
            Exit Sub
		End If
		SName = UCase(Trim(txtName_check.Text))
		If SName = "" Then
			MsgBox("checked by  ...  ?", MsgBoxStyle.Information, "check")
			Exit Sub
		End If
		If Len(SName) > 2 Then
			MsgBox("checked by  ...  ?" & vbCrLf & "2 characters only", MsgBoxStyle.Information, "check")
			Exit Sub
		End If
		If Asc(Strings.Left(SName, 1)) > 99 Or Asc(Strings.Right(SName, 1)) > 99 Then
			MsgBox("checked by  ...  ?", MsgBoxStyle.Information, "check")
			Exit Sub
		End If
		If IsDate(txtDate_check.Text) Then
			SDate = VB6.Format(CDate(txtDate_check.Text), "ddmmyy")
			If Err.Number <> 0 Then
				MsgBox("date of checked by  ...  ?", MsgBoxStyle.Information, "check")
				Exit Sub
			End If
		Else
			MsgBox("date of checked by  ...  ?", MsgBoxStyle.Information, "check")
			Exit Sub
		End If
		'save QS parameters
		Qs(cSerial_high) = CInt(K_SUBS.GetDouble(NSerial) / 10000)
		Qs(cSerial_low) = CInt(K_SUBS.GetDouble(NSerial) - 10000 * Qs(cSerial_high))
		Qs(cUnit) = K_SUBS.GetInteger(NUnit)
		' "ddmmyy" is split into the number ddmm and the number yy. For example, "050607" gives
		' 506 and 7, and step 31 restores the leading zeros.
		Qs(cSetup_ddmm) = K_SUBS.GetInteger(Mid(NDate, 1, 4))
		Qs(cSetup_yy) = K_SUBS.GetInteger(Mid(NDate, 5, 2))
		Qs(cSetup_Name) = QSName_to_Integer(NName)

		Qs(cCheck_ddmm) = K_SUBS.GetInteger(Mid(SDate, 1, 4))
		Qs(cCheck_yy) = K_SUBS.GetInteger(Mid(SDate, 5, 2))
		Qs(cCheck_Name) = QSName_to_Integer(SName)

		' The actual write happens in the trigger handler: steps 100 to 109 send Qs(1) to Qs(10),
		' and step 110 ends the write.
		TestStep = 100
	End Sub
	Public Sub MnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuHelp.Click
		If K_USER.HelpLang = 1 Then
			K_SUBS.GetHelp("B000_080.pdf")
		Else
			K_SUBS.GetHelp("B000_081.pdf")
		End If
	End Sub
	''' <summary>
	''' Runs at most one step per trigger, and only when commState is 2 or 0. A step advances only
	''' when K_COMM.comm is 1, otherwise it is repeated on the next trigger.
	''' </summary>
	Private Sub Trigger_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trigger.BackColorChanged
		On Error Resume Next
		Dim vy As String
		If K_COMM.commState = 2 Or K_COMM.commState = 0 Then
			Select Case TestStep
				Case 0
					' Steps 0 to 2 send the value 6 to "K", poll "K", and then read the result.
					vy = "K"   'Empfangsp.-Adresse
					K_COMM.vx = vy
					K_COMM.n = 0
					K_COMM.vw = 6
					K_COMM.SendVar()
					If K_COMM.comm = 1 Then TestStep = 1
				Case 1
					vy = "K"   'Empfangsp.-Adresse
					K_COMM.vx = vy
					K_COMM.n = 0
					K_COMM.GetVar()
					' Polls until the device answers 0. With commState 0 the step moves on without
					' waiting.
					If K_COMM.comm = 1 And K_COMM.vw = 0 Then TestStep = 2
					If K_COMM.commState = 0 Then TestStep = 2
				Case 2
					Select Case 2
						Case 1
							vy = "V"    'Empfangsp.-Adresse
							K_COMM.n = 2 'Adresse 2 RamTest
						Case 2
							vy = "Z"    'Empfangsp.-Adresse
							K_COMM.n = 0
					End Select
					K_COMM.vx = vy
					K_COMM.GetVar()
					' A zero reply counts as passed. A nonzero reply is shown in hex and clears
					' K_GBL.passed. With commState 0 the reply is forced to zero.
					If K_COMM.comm = 1 Then
						TestStep = 3
						If K_COMM.commState = 0 Then K_COMM.vw = 0
						If K_COMM.vw = 0 Then
							lb_RAM.ForeColor = K_GBL.dgreen
							lb_RAM.Text = "passed"
						Else
							lb_RAM.ForeColor = K_GBL.dred
							lb_RAM.Text = "Failure at " & Hex(K_COMM.vw)
							K_GBL.passed = False
						End If
					End If
				' Steps 3 to 5 repeat the pattern with the value 9, and the result goes to the
				' EPROM label.
				Case 3
					vy = "K"   'Empfangsp.-Adresse
					K_COMM.vx = vy
					K_COMM.n = 0
					K_COMM.vw = 9
					K_COMM.SendVar()
					If K_COMM.comm = 1 Then TestStep = 4
				Case 4
					vy = "K"   'Empfangsp.-Adresse
					K_COMM.vx = vy
					K_COMM.n = 0
					K_COMM.GetVar()
					If K_COMM.comm = 1 And K_COMM.vw = 0 Then TestStep = 5
					If K_COMM.commState = 0 Then TestStep = 5
				Case 5
					Select Case 2
						Case 1
							vy = "V"    'Empfangsp.-Adresse
							K_COMM.n = 2
						Case 2
							vy = "Z"    'Empfangsp.-Adresse
							K_COMM.n = 0
					End Select
					K_COMM.vx = vy
					K_COMM.GetVar()
					If K_COMM.comm = 1 Then
						TestStep = 6
						If K_COMM.commState = 0 Then K_COMM.vw = 0
						If K_COMM.vw = 0 Then
							lb_EPROM.ForeColor = K_GBL.dgreen
							lb_EPROM.Text = "passed"
						Else
							lb_EPROM.ForeColor = K_GBL.dred
							lb_EPROM.Text = "Failure at " & Hex(K_COMM.vw)
							K_GBL.passed = False
						End If
					End If
				Case 6
					Select Case 2
						Case 1
							vy = "V"    'Empfangsp.-Adresse
							K_COMM.n = 3 'Adresse Software-Version
						Case 2
							vy = "Z"    'Empfangsp.-Adresse
							K_COMM.n = 1 'Adresse Software-Version
					End Select
					K_COMM.vx = vy
					K_COMM.GetVar()
					If K_COMM.comm = 1 Then
						'DEMO
						If K_COMM.commState = 0 Then K_COMM.vw = &H115
						lb_Version.Text = K_SUBS.IntegerToHex(K_COMM.vw)
						K_GBL.complete = True
						TestStep = 20
					End If
				' Sends 0 to "K" before the read sequence. Step 110 also returns here, so written
				' values are read back.
				Case 20
					vy = "K"   'Empfangsp.-Adresse
					K_COMM.vx = vy
					K_COMM.n = 0
					K_COMM.vw = 0
					K_COMM.SendVar()
					TestStep = 21
				Case 21 To 30
					Select Case 2
						Case 1
							vy = "P"   'Empfangsp.-Adresse
							K_COMM.n = 31 + TestStep
						Case 2
							' Steps 21 to 23 read "X" addresses 5 to 7 into Qs(1) to Qs(3). Steps
							' 24 to 30 read "Y" addresses 0 to 6 into Qs(4) to Qs(10). For
							' example, step 25 reads "Y" 1 into Qs(5), the setup year.
							If TestStep <= 23 Then
								vy = "X"    'Empfangsp.-Adresse
								K_COMM.n = TestStep - 16
							End If
							If TestStep > 23 Then
								vy = "Y"    'Empfangsp.-Adresse
								K_COMM.n = TestStep - 24
							End If
					End Select
					'Get
					K_COMM.vx = vy
					K_COMM.GetVar()
					If K_COMM.comm = 1 Then
						Qs(TestStep - 20) = K_COMM.vw
						TestStep = TestStep + 1
					End If

				Case 31
					' Rebuilds the text from the slots. High 10 and low 101 give "100101", and
					' ddmm 506 formatted as "0000" gives "0506".
					NSerial = Trim(10000 * Qs(cSerial_high) + Qs(cSerial_low))
					NUnit = Trim(Qs(cUnit))
					NDate = VB6.Format(Qs(cSetup_ddmm), "0000") & VB6.Format(Qs(cSetup_yy), "00")
					NName = Integer_to_QSName(Qs(cSetup_Name))
					SDate = VB6.Format(Qs(cCheck_ddmm), "0000") & VB6.Format(Qs(cCheck_yy), "00")
					SName = Integer_to_QSName(Qs(cCheck_Name))
					' A serial below 1 is treated as an unwritten record and gets a default
					' serial. Without a device (commState 0) the other fields get fixed sample
					' values. Otherwise they are left blank for entry.
					If Val(NSerial) < 1 Then
						'new EEPROM or empty EEPROM
						Select Case 2
							Case 2
								NSerial = "100101"
							Case 1
								NSerial = "21001"
						End Select
						If K_COMM.commState = 0 Then
							NUnit = "38"
							NDate = VB6.Format(#2/24/2003#, "ddmmyy")
							NName = "AB"
							SDate = VB6.Format(#6/19/2007#, "ddmmyy")
							SName = "CD"
							K_GBL.complete = True
						Else
							NUnit = ""
							NDate = ""
							SDate = ""
							NName = ""
							SName = ""
							K_GBL.complete = False
						End If
					ElseIf Val(SDate) < 1 Then
						'first setup
						SDate = ""
						SName = ""
						K_GBL.complete = False
					Else
						K_GBL.complete = True
					End If
					' Runs before DataLoaded is set, so filling the fields here does not count as
					' a user edit.
					Refresh_Fields()
					DataLoaded = True
					' No case matches -1, so nothing is sent until Cmd_Update_Click sets step 100.
					TestStep = -1
				Case 100 To 109
					Select Case 2
						Case 1
							vy = "P"  'Sende-Adresse
							K_COMM.n = TestStep - 48
						Case 2
							' Mirrors the read mapping. Steps 100 to 102 write "X" 5 to 7 and
							' steps 103 to 109 write "Y" 0 to 6. For example, step 103 sends
							' Qs(4), the setup ddmm.
							If TestStep <= 102 Then
								vy = "X"    'Sende-Adresse
								K_COMM.n = TestStep - 95
							End If
							If TestStep > 102 Then
								vy = "Y"    'Sende-Adresse
								K_COMM.n = TestStep - 103
							End If
					End Select
					K_COMM.vx = vy
					K_COMM.vw = Qs(TestStep - 99) 'cSerial_high To cCheck_Name
					K_COMM.SendVar()
					If K_COMM.comm = 1 Then
						TestStep = TestStep + 1
					End If
				Case 110
					' Going back to 20 reads the just-written values again and reloads the fields.
					' Hiding Update ends the unsaved-edit state.
					TestStep = 20
					K_GBL.complete = True
					cmd_Update.Visible = False
					MsgBox("Data written ...", MsgBoxStyle.Information)
			End Select
			' Counts consecutive replies where comm is 3. ComIcon appears on the third one, and
			' the count is held at 2. Any other reply resets the count and hides the icon.
			If K_COMM.comm = 3 Then
				K_COMM.commCnt = K_COMM.commCnt + 1
				If K_COMM.commCnt > 2 Then
					K_COMM.commCnt = 2
					ComIcon.Visible = True
				End If
			Else
				K_COMM.commCnt = 0
				ComIcon.Visible = False
			End If
		End If
	End Sub

	''' <summary>
	''' l and k are the back colours of the setup group and the check group. n and m make those
	''' groups read-only.
	''' </summary>
	Private Sub Refresh_Fields()
		Dim k As System.Drawing.Color
		Dim l As System.Drawing.Color
		Dim m As Boolean
		Dim n As Boolean

        ' Right 5 with BelnonorAG makes all fields editable; right 5 alone, only the check fields.
        ' Otherwise all fields are read-only and Update is disabled, which also keeps the
        ' TextChanged handlers from showing it.
        If K_USER.BelnonorAG And K_USER.AccessRight(K_USER.myUser.power, 5) Then
            'check
            l = K_GBL.white
            k = K_GBL.white
            n = False
            m = False
        Else
            'master only
            If K_USER.AccessRight(K_USER.myUser.power, 5) Then
                l = K_GBL.LMixGray
                k = K_GBL.white
                n = True
                m = False
            Else
                l = K_GBL.LMixGray
                k = K_GBL.LMixGray
                n = True
                m = True
            End If
        End If
        '
        txtSerial.Text = NSerial
        txtUnit.Text = NUnit
        txtDate_setup.Text = QSDate_to_Text(NDate)
        txtName_setup.Text = NName
        txtDate_check.Text = QSDate_to_Text(SDate)
        txtName_check.Text = SName

        txtSerial.BackColor = l
        txtUnit.BackColor = l
        txtDate_setup.BackColor = l
        txtName_setup.BackColor = l
        txtDate_check.BackColor = k
        txtName_check.BackColor = k

        txtSerial.ReadOnly = n
        txtUnit.ReadOnly = n
        txtDate_setup.ReadOnly = n
        txtName_setup.ReadOnly = n
        txtDate_check.ReadOnly = m
        txtName_check.ReadOnly = m
        ' A "now" button appears only for a group that is editable. Update can be enabled only
        ' when the check fields are editable.
        cmd_now_setup.Visible = Not (n)
        cmd_now_check.Visible = Not (m)
        cmd_Update.Enabled = Not (m)
        ' Must follow the text assignments, because those raise TextChanged, which may already
        ' have shown Update.
        cmd_Update.Visible = False
        pnlCmd.Focus()
    End Sub

    ''' <summary>
    ''' Expects "ddmmyy". A five-character string gets a leading zero, so a day below 10 whose zero
    ''' was lost still parses. A two-digit year below 80 maps to 20yy, and any other to 19yy.
    ''' </summary>
    Private Function QSDate_to_Text(ByVal ds As String) As String
        Dim d As Double
        Dim dd As Integer
        Dim mm As Integer
        Dim yy As Integer
        Dim dw As Date
        On Error Resume Next
        d = 0
        ds = Trim(ds)
        If Len(ds) > 1 Then
            If Len(ds) = 5 Then ds = "0" & ds
            dd = CInt(Mid(ds, 1, 2))
            mm = CInt(Mid(ds, 3, 2))
            yy = CInt(Mid(ds, 5, 2))
            If yy < 80 Then
                yy = 2000 + yy
            Else
                yy = 1900 + yy
            End If
            dw = DateSerial(yy, mm, dd)
            If IsDate(dw) Then d = dw.ToOADate()
        End If
        ' d stays 0 for empty or one-character input, or when the parse fails, and the result is
        ' then "-".
        If d <> 0 Then
            QSDate_to_Text = VB6.Format(d, "short date")
        Else
            QSDate_to_Text = "-"
        End If
    End Function
    ''' <summary>
    ''' Packs two characters as 100*code1+code2, for example "AB" gives 6566. An empty name gives 0.
    ''' </summary>
    Private Function QSName_to_Integer(ByVal QSname As String) As Integer
        On Error Resume Next
        If QSname.Length > 0 Then
            QSName_to_Integer = CInt(100 * Asc(Strings.Left(QSname, 1)) + Asc(Strings.Right(QSname, 1)))
        Else
            QSName_to_Integer = 0
        End If
    End Function
    ''' <summary>
    ''' Reverses the packing through decimal digits. CStr(6566) splits into 65 and 66, which gives
    ''' "AB". If either code is 32 or less, including an empty record of 0, the result is "".
    ''' </summary>
    Private Function Integer_to_QSName(ByVal QS As Integer) As String
        On Error Resume Next
        Dim i1, i2 As Integer
        Dim ds As String
        i1 = 0
        i2 = 0
        ds = CStr(QS)
        If Len(Mid(ds, 1, 2)) > 0 Then
            i1 = CInt(Mid(ds, 1, 2))
        End If
        If Len(Mid(ds, 3, 2)) > 0 Then
            i2 = CInt(Mid(ds, 3, 2))
        End If
        If i1 > 32 And i2 > 32 Then
            Integer_to_QSName = Chr(i1) & Chr(i2)
        Else
            Integer_to_QSName = ""
        End If
    End Function

    ''' <summary>
    ''' Each field handler shows Update only after the first load, and only for users whose rights
    ''' enabled it in Refresh_Fields.
    ''' </summary>
    Private Sub txtSerial_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerial.TextChanged
        If DataLoaded And cmd_Update.Enabled Then
            cmd_Update.Visible = True
        End If

    End Sub
    Private Sub txtDate_setup_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate_setup.TextChanged
        If DataLoaded And cmd_Update.Enabled Then
            cmd_Update.Visible = True
        End If
    End Sub
    Private Sub txtDate_check_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate_check.TextChanged
        If DataLoaded And cmd_Update.Enabled Then
            cmd_Update.Visible = True
        End If
    End Sub
    Private Sub txtUnit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnit.TextChanged
        If DataLoaded And cmd_Update.Enabled Then
            cmd_Update.Visible = True
        End If
    End Sub
    Private Sub txtName_setup_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName_setup.TextChanged
        If DataLoaded And cmd_Update.Enabled Then
            cmd_Update.Visible = True
        End If
    End Sub

    Private Sub txtName_check_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName_check.TextChanged
        If DataLoaded And cmd_Update.Enabled Then
            cmd_Update.Visible = True
        End If
    End Sub
End Class
