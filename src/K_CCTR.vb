' Rescales a maximum explosion pressure or a Kmax value from reference conditions to other
' conditions, and also hosts a small imperial/metric unit converter. The three radio buttons store
' a mode code in K_GBL.CalcType, Initialise rebuilds the input rows for that mode, and
' CmdCalculate_Click reads the inputs, range-checks them, computes a result and rounds it to one
' decimal. Editing any input after a result has been shown clears that result through ClearResult,
' which is controlled by the cleared flag. The converter works on its own: changes to the combo
' box or its text box call Convert, which uses the fact table filled by Init_Convert. On load the
' global K_GBL.psw is saved and set to 25, and it is restored when the form closes.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class K_CCTR
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Holds the value K_GBL.psw had before this form set it to 25, so FormClosing can put it back.
	''' </summary>
	Private prev_psw As Short
	''' <summary>
	''' Stays False while Load runs, so setting RadioButton1.Checked there does not make the radio
	''' handlers call Initialise before the form is ready.
	''' </summary>
	Private FormLoaded As Boolean = False
	Private T, R As Double
	Private Kmax, Pmax As Double
    Private Po, Px As Double
    Private factor As Double
    ''' <summary>
    ''' Imperial-to-metric multipliers at indices 1 to 10, matching combo entries 1 to 10; index 0
    ''' is not used. The reverse entries 12 to 21 use the reciprocal of fact(index - 11).
    ''' </summary>
    Private fact(10) As Double
    ''' <summary>
    ''' True while no result is shown; the input TextChanged handlers call ClearResult only when it
    ''' is False, that is, after a successful calculation.
    ''' </summary>
    Private cleared As Boolean
	
	''' <summary>
	''' Mode codes stored in K_GBL.CalcType; each one matches a radio button and a Select Case
	''' branch in Initialise and CmdCalculate_Click.
	''' </summary>
	Private Const Pmax_Temp As Short = 1
	Private Const Pmax_Pi As Short = 2
	Private Const Kmax_Pi As Short = 3
	
	
	Private Sub K_CCTR_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		
		FormLoaded = False
		' Saved before it is overwritten, because FormClosing restores it.
		prev_psw = K_GBL.psw
		K_GBL.psw = 25
		
		Top = K_USER.MainTop
        Left = K_GBL.MainRight - Width
		
		K_SUBS.Init_Panel(pnlCmd, False)
		
		' Must run before the rest of setup; its final SelectedIndex assignment fires Convert, so
		' the converter shows a value from the start.
		Init_Convert()
		
		If K_USER.HelpLang = cGerm Then
			ToolTip1.SetToolTip(cmdCalculate, " Berechnen  (Eingabe-Taste) ")
		End If
		
		RadioButton1.BackColor = K_GBL.LMixGray
		RadioButton2.BackColor = K_GBL.LMixGray
		RadioButton3.BackColor = K_GBL.LMixGray
		' This fires RadioButton1_CheckedChanged, but FormLoaded is still False so the handler
		' exits; CalcType is therefore set directly and Initialise is called explicitly below.
		RadioButton1.Checked = True
		K_GBL.CalcType = Pmax_Temp
		Refresh()

        Initialise()
		
		FormLoaded = True
		Exit Sub
	End Sub
	
    Private Sub K_CCTR_FormClosing(ByVal eventSender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormLoaded = False
        K_GBL.psw = prev_psw
        Exit Sub
    End Sub
	
	''' <summary>
	''' Enter runs the calculation unless the converter box or combo has focus, so typing in the
	''' converter never triggers a calculation; Escape closes the form.
	''' </summary>
	Protected Overrides Sub OnKeyDown(ByVal kea As System.Windows.Forms.KeyEventArgs)
		Select Case kea.KeyCode
			Case Windows.Forms.Keys.Enter
				If cbo_convert.Focused Or txt_convert.Focused Then
					Exit Sub
				Else
					CmdCalculate_Click(cmdCalculate, New System.EventArgs())
				End If
			Case Windows.Forms.Keys.Escape
				Me.Close()
		End Select
	End Sub
	
    ''' <summary>
    ''' Checking one radio button also unchecks another, and both fire CheckedChanged, so each
    ''' handler acts only for the button that became checked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If Not FormLoaded Then Exit Sub
        If RadioButton1.Checked = True Then
            K_GBL.CalcType = Pmax_Temp
            Initialise()
        End If
        Exit Sub
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If Not FormLoaded Then Exit Sub
        If RadioButton2.Checked = True Then
            K_GBL.CalcType = Pmax_Pi
            Initialise()
        End If
        Exit Sub
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If Not FormLoaded Then Exit Sub
        If RadioButton3.Checked = True Then
            K_GBL.CalcType = Kmax_Pi
            Initialise()
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Any edit to an input row removes a result that no longer matches the inputs.
    ''' </summary>
    Private Sub _Txt_2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Txt_2.TextChanged
        If cleared = False Then ClearResult()
        Exit Sub
    End Sub

    Private Sub _Txt_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Txt_3.TextChanged
        If cleared = False Then ClearResult()
        Exit Sub
    End Sub

    Private Sub _Txt_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Txt_4.TextChanged
        If cleared = False Then ClearResult()
        Exit Sub
    End Sub
	
	Private Sub Initialise()
		On Error Resume Next
		
		' Set before the input boxes are refilled, so their TextChanged events do not call
		' ClearResult again.
		cleared = True
		
		' Every row is hidden first, and each mode then shows only its own rows; Pmax_Temp uses
		' rows 3 and 4 only.
		_Des_2.Visible = False : _Des_3.Visible = False : _Des_4.Visible = False
		_Txt_2.Visible = False : _Txt_3.Visible = False : _Txt_4.Visible = False
		_Unit_2.Visible = False : _Unit_3.Visible = False : _Unit_4.Visible = False
		_Pnl_Inp_2.Visible = False : _Pnl_Inp_3.Visible = False : _Pnl_Inp_4.Visible = False

        _Lbl_Info_1.Text = "" : _Lbl_Info_2.Text = "" : _Lbl_Info_3.Text = ""


        ClearResult()
		
		Select Case K_GBL.CalcType
			
			Case Pmax_Temp
				
				_Des_3.Text = "Pmax at 20°C"
				_Des_3.Visible = True
				_Txt_3.Text = ""
				_Txt_3.Visible = True
				_Unit_3.Text = "bar"
				_Unit_3.Visible = True
				_Pnl_Inp_3.Visible = True
				
				_Des_4.Text = "Temperature T"
				_Des_4.Visible = True
				_Txt_4.Text = ""
				_Txt_4.Visible = True
				_Unit_4.Text = "°C"
				_Unit_4.Visible = True
				_Pnl_Inp_4.Visible = True
				
				R_Desc.Text = "Pmax at T"
				Result.Text = ""
				R_Unit.Text = "bar"
				
			Case Pmax_Pi
				
				_Des_2.Text = "Pmax at Po"
				_Des_2.Visible = True
				_Txt_2.Text = ""
				_Txt_2.Visible = True
				_Unit_2.Text = "bar"
				_Unit_2.Visible = True
                _Pnl_Inp_2.Visible = True

                _Des_3.Text = "Po"
                _Des_3.Visible = True
                ' Po is pre-filled with a standard atmospheric value in mbar, and the user may
                ' overwrite it within 800 to 1100.
                _Txt_3.Text = "1013"
                _Txt_3.Visible = True
                _Unit_3.Text = "mbar,abs"
                _Unit_3.Visible = True
                _Pnl_Inp_3.Visible = True

                _Des_4.Text = "Pi "
                _Des_4.Visible = True
                _Txt_4.Text = ""
                _Txt_4.Visible = True
                _Unit_4.Text = "mbar,abs"
                _Unit_4.Visible = True
                _Pnl_Inp_4.Visible = True

                R_Desc.Text = "Pmax at Pi "
                Result.Text = ""
                R_Unit.Text = "bar"

                _Lbl_Info_1.Text = "Pmax at  Po is the pressure above Po."
                _Lbl_Info_2.Text = "Pmax at  Pi  is the pressure above  Pi."
                _Lbl_Info_3.Text = "Po and  Pi  are absolute values in mbar."
				
			Case Kmax_Pi
				
				_Des_2.Text = "Kmax at Po"
				_Des_2.Visible = True
				_Txt_2.Text = ""
				_Txt_2.Visible = True
				_Unit_2.Text = "m · bar/s"
				_Unit_2.Visible = True
                _Pnl_Inp_2.Visible = True

                _Des_3.Text = "Po"
                _Des_3.Visible = True
                _Txt_3.Text = "1013"
                _Txt_3.Visible = True
                _Unit_3.Text = "mbar,abs"
                _Unit_3.Visible = True
                _Pnl_Inp_3.Visible = True

                _Des_4.Text = "Pi "
                _Des_4.Visible = True
                _Txt_4.Text = ""
                _Txt_4.Visible = True
                _Unit_4.Text = "mbar,abs"
                _Unit_4.Visible = True
                _Pnl_Inp_4.Visible = True

                R_Desc.Text = "Kmax at Pi "
                Result.Text = ""
                R_Unit.Text = "m · bar/s"

                _Lbl_Info_1.Text = "Po and Pi are absolute values in mbar."
                _Lbl_Info_2.Text = "For Pi above 3000 mbar,abs  the Kmax"
                _Lbl_Info_3.Text = "is not anymore proportional to Pi."

				cleared = True
				Lbl_Note.Visible = False
				cmdCalculate.Visible = True
				
		End Select
		
		Exit Sub
	End Sub
	
	Private Sub CmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
		' Clears the old result and any old error first, so a failed range check leaves the result
		' empty.
		ClearResult()
		
		Try
			Select Case K_GBL.CalcType
				
				Case Pmax_Temp
                    ' GetDouble parses the text, and the parsed number is written back so the box
                    ' shows what was actually used. That write fires TextChanged, but ClearResult
                    ' has already set cleared to True, so nothing else happens.
                    Pmax = K_SUBS.GetDouble(_Txt_3.Text) : _Txt_3.Text = Pmax
                    T = K_SUBS.GetDouble(_Txt_4.Text) : _Txt_4.Text = T
                    If Pmax < 0.0# Then ErrMsg("valid only for Pmax-values:  0 ... 12 bar") : Exit Sub
                    If Pmax > 12.0# Then ErrMsg("valid only for Pmax-values:  0 ... 12 bar") : Exit Sub
                    If T < 20.0# Then ErrMsg("valid only for temperatures:  20 ... 300°C") : Exit Sub
                    If T > 300.0# Then ErrMsg("valid only for temperatures:  20 ... 300°C") : Exit Sub
                    ' Temperature correction: at T = 20 the bracket is 257.84/293 + 0.12 = 1.0, so
                    ' Pmax is unchanged. At T = 100, Pmax = 8 gives 8 × (0.69126 + 0.12) = 6.490.
                    R = Pmax * (257.84 / (273.0# + T) + 0.12)
                    ' Adds 0.01 and then truncates to one decimal, so 6.490 becomes
                    ' Int(65.0008)/10 = 6.5, while 6.48 becomes Int(64.9)/10 = 6.4.
                    R = Int(10.0# * (R + 0.01)) / 10.0#
                    If R < 0.0# Then R = 0.0#
                    Result.Text = R
				
				Case Pmax_Pi
                    Pmax = K_SUBS.GetDouble(_Txt_2.Text) : _Txt_2.Text = Pmax
                    Po = K_SUBS.GetDouble(_Txt_3.Text) : _Txt_3.Text = Po
                    Px = K_SUBS.GetDouble(_Txt_4.Text) : _Txt_4.Text = Px
                    If Pmax < 0.0# Then ErrMsg("valid only for Pmax-values:  0 ... 12 bar") : Exit Sub
                    If Pmax > 12.0# Then ErrMsg("valid only for Pmax-values:  0 ... 12 bar") : Exit Sub
                    If Po < 800.0# Then ErrMsg("valid only for Po:  800 ... 1100 mbar,abs") : Exit Sub
                    If Po > 1100.0# Then ErrMsg("valid only for Po:  800 ... 1100 mbar,abs") : Exit Sub
                    If Px < 0.0# Then ErrMsg("valid only for Pi:  0 ... 11000 mbar,abs") : Exit Sub
                    If Px > 11000.0# Then ErrMsg("valid only for Pi:  0 ... 11000 mbar,abs") : Exit Sub
                    ' Linear scaling with the absolute initial pressure: Pmax = 7, Po = 1013, Pi =
                    ' 2026 gives 14.0. The same rounding as above follows.
                    R = Pmax * Px / Po
                    R = Int(10.0# * (R + 0.01)) / 10.0#
                    Result.Text = R

				Case Kmax_Pi
                    Kmax = K_SUBS.GetDouble(_Txt_2.Text) : _Txt_2.Text = Kmax
                    Po = K_SUBS.GetDouble(_Txt_3.Text) : _Txt_3.Text = Po
                    Px = K_SUBS.GetDouble(_Txt_4.Text) : _Txt_4.Text = Px
                    If Kmax < 0.0# Then ErrMsg("valid only for Kmax-values:  0 ... 800 bar·m/s") : Exit Sub
                    If Kmax > 800.0# Then ErrMsg("valid only for Kmax-values:  0 ... 800 bar·m/s") : Exit Sub
                    If Po < 800.0# Then ErrMsg("valid only for Po:  800 ... 1100 mbar,abs") : Exit Sub
                    If Po > 1100.0# Then ErrMsg("valid only for Po:  800 ... 1100 mbar,abs") : Exit Sub
                    If Px < 0.0# Then ErrMsg("valid only for Pi:  0 ... 3000 mbar,abs") : Exit Sub
                    If Px > 3000.0# Then ErrMsg("valid only for Pi:  0 ... 3000 mbar,abs") : Exit Sub
                    ' Same linear scaling for Kmax, but Pi is limited to 3000 mbar, as the info
                    ' label explains.
                    R = Kmax * Px / Po
                    R = Int(10.0# * (R + 0.01)) / 10.0#
                    Result.Text = R
					
			End Select
			
			' Reached only after a successful calculation; a failed range check exits earlier and
			' leaves cleared True.
			cleared = False
			
		Catch ex As Exception
			ErrMsg("Error in input data !")
		End Try
    End Sub
	
	Private Sub ClearResult()
		On Error Resume Next
		
		cleared = True
		Result.Text = ""
		Lbl_Error.Visible = False
		Lbl_Note.Visible = False
		Exit Sub
	End Sub
	
	''' <summary>
	''' Shows the message in the error label and hides the note label; the result was already
	''' emptied by ClearResult.
	''' </summary>
	Private Sub ErrMsg(ByRef Txt As String)
		On Error Resume Next
		
		Lbl_Error.Text = Txt
		Lbl_Error.Visible = True
        Lbl_Note.Visible = False
		Exit Sub
	End Sub
	
	Private Sub Convert()
		On Error Resume Next
        Dim x As Double
        Dim indx As Integer

        ' Index 0 and index 11 are temperature conversions; 1 to 10 convert forward and 12 to 21
        ' use the reverse factor. Any other index, including -1 for no selection, gets a factor of
        ' 1.
        indx = cbo_convert.SelectedIndex

        Select Case indx

            Case 1 To 10
                factor = fact(indx)

            Case 12 To 21
                ' For example, index 13 (m2 to square ft) divides by fact(2), the
                ' square-foot-to-m2 factor.
                factor = 1.0# / fact(indx - 11)

            Case Else
                factor = 1.0#

        End Select

        x = K_SUBS.GetDouble(txt_convert.Text)

		Select Case indx
			
			Case 0 ' °F -> °C
				
				x = (x - 32.0#) * 5.0# / 9.0#
				result_convert.Text = VB6.Format(x, "###0.0")
				
			Case 11 ' °C -> °F
				
				x = 32.0# + 9.0# * x / 5.0#
				result_convert.Text = VB6.Format(x, "###0.0")
				
			Case Else
				
				x = x * factor
				
                ' A result of exactly zero is shown as "?" rather than as a number.
                If x = 0.0# Then
                    result_convert.Text = "?"
                ElseIf Math.Abs(x) > 0.9 And Math.Abs(x) < 9999.0# Then
                    result_convert.Text = VB6.Format(x, "##0.0")
                ElseIf Math.Abs(x) > 0.09 And Math.Abs(x) < 9999.0# Then
                    result_convert.Text = VB6.Format(x, "##0.0#")
                ElseIf Math.Abs(x) > 0.009 And Math.Abs(x) < 9999.0# Then
                    result_convert.Text = VB6.Format(x, "##0.0##")
                ElseIf Math.Abs(x) > 0.0009 And Math.Abs(x) < 9999.0# Then
                    result_convert.Text = VB6.Format(x, "##0.0###")
                Else
                    result_convert.Text = VB6.Format(x, "0.0### E-#0")
                End If

        End Select

        Exit Sub
	End Sub
	
	Private Sub Init_Convert()
		On Error Resume Next

        cbo_convert.Items.Add(" °F         -> °C")
        cbo_convert.Items.Add("  foot      ->  m")
        cbo_convert.Items.Add("  square ft ->  m2")
        cbo_convert.Items.Add("  cubic  ft ->  m3")
        cbo_convert.Items.Add("  inch      ->  m")
        cbo_convert.Items.Add("  square in ->  m2")
        cbo_convert.Items.Add("  cubic  in ->  m3")
        cbo_convert.Items.Add("  lbf       ->  N")
        cbo_convert.Items.Add("  psi       ->  mbar")
        cbo_convert.Items.Add("  psi       ->  bar")
        cbo_convert.Items.Add("  psi       ->  Pa")

        cbo_convert.Items.Add(" °C    -> °F")
        cbo_convert.Items.Add("  m    ->  foot")
        cbo_convert.Items.Add("  m2   ->  square ft")
        cbo_convert.Items.Add("  m3   ->  cubic  ft")
        cbo_convert.Items.Add("  m    ->  inch")
        cbo_convert.Items.Add("  m2   ->  square in")
        cbo_convert.Items.Add("  m3   ->  cubic  in")
        cbo_convert.Items.Add("  N    ->  lbf")
        cbo_convert.Items.Add("  mbar ->  psi")
        cbo_convert.Items.Add("  bar  ->  psi")
        cbo_convert.Items.Add("  Pa   ->  psi")

        fact(1) = 0.3048
        fact(2) = 0.09290304
        fact(3) = 0.02831685
        fact(4) = 0.0254
        fact(5) = 0.00064516
        fact(6) = 0.000016387064
        fact(7) = 4.448222
        fact(8) = 68.94757
        fact(9) = 0.06894757
        fact(10) = 6894.757

        ' Index 8 is psi to mbar. Setting it fires SelectedIndexChanged, which runs Convert.
        cbo_convert.SelectedIndex = 8

		Exit Sub
	End Sub
	
    ''' <summary>
    ''' The converter recalculates on every selection change and on every keystroke; it has no
    ''' separate button.
    ''' </summary>
    Private Sub Cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_convert.SelectedIndexChanged
    	Convert()
    	Exit Sub
    End Sub

    Private Sub Txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_convert.TextChanged
		Convert()
    	Exit Sub
    End Sub
	
    Private Sub MnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuHelp.Click
		' Opens a help PDF, choosing the German file when the help language is German and the
		' other file otherwise.
		If K_USER.HelpLang = cGerm Then _
			K_SUBS.GetHelp("B000_070.pdf") _
		Else _
			K_SUBS.GetHelp("B000_071.pdf")
    	Exit Sub
    End Sub
	
End Class
