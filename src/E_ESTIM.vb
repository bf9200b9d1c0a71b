' Estimates Pmax and Kmax at an extrapolated ignition energy, interpolating linearly in log10 of
' energy through two measured points. Loading saves the shared psw value and sets it to 190, and
' closing puts the saved value back. FormLoaded gates the text-change handlers so that they clear
' results only between load and close. Return runs the calculation and Escape closes the form. The
' calculation reads seven text boxes, validates them, and then shows either both results or one
' message for the failed check.
Option Strict Off
Option Explicit On
Friend Class E_ESTIM
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Holds the psw value seen at load so that FormClosing can restore it after this form's 190.
	''' </summary>
	Dim prev_psw As Short
	''' <summary>
	''' The TextChanged handlers clear results only while this is True.
	''' </summary>
	Dim FormLoaded As Boolean = False
	
	Dim IEL As Double
	Dim IEH As Double
	Dim IEE As Double
	
	Dim PL As Double
	Dim PH As Double
	Dim PX As Double
	
	Dim KL As Double
	Dim KH As Double
	Dim KX As Double
	
	Private Sub M_ESTIM_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		FormLoaded = False
		
		prev_psw = psw
		psw = 190
		
		Me.Top = MainTop
		' Centers the form horizontally over the main window; with Width 500 and MainWidth 400,
		' Left becomes MainLeft - 50.
		Me.Left = MainLeft - (Me.Width - MainWidth) \ 2
		FormLoaded = True
		
	End Sub
	
	Private Sub Me_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		FormLoaded = False
		psw = prev_psw
	End Sub
	
	Protected Overrides Sub OnKeyDown(ByVal kea As System.Windows.Forms.KeyEventArgs)
		Select Case kea.KeyCode
			Case System.Windows.Forms.Keys.Return : cmdCalculate_Click(cmdCalculate, New System.EventArgs())
			Case System.Windows.Forms.Keys.Escape : Me.Close()
		End Select
	End Sub
	
	Private Sub ClearResults()
		result_Pmax.Text = ""
		result_Kmax.Text = ""
	End Sub
	
	Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
		
		On Error Resume Next
		Dim aux As String
		
		aux = ""
		ClearResults()
		
		IEL = GetDouble(Txt_IEL.Text)
		IEH = GetDouble(Txt_IEH.Text)
		IEE = GetDouble(Txt_IEE.Text)
		PL = GetDouble(Txt_PL.Text)
		PH = GetDouble(Txt_PH.Text)
		KL = GetDouble(Txt_KL.Text)
		KH = GetDouble(Txt_KH.Text)
		
		' Each failed check overwrites aux, so only the last failing check, in this order, is
		' reported.
		If (IEL < 100) Then aux = "IE minimum, measured" & "  /  " & LbIE.Text & "  < 100 J"
		If (IEH < 100) Then aux = "IE maximum, measured" & "  /  " & LbIE.Text & "  < 100 J"
		If (IEE < 100) Then aux = "extrapolated to " & " IE" & "  /  " & LbIE.Text & "  < 100 J"
		
		If (IEL > 10000) Then aux = "IE minimum, measured" & "  /  " & LbIE.Text & "  > 10000 J"
		If (IEH > 10000) Then aux = "IE maximum, measured" & "  /  " & LbIE.Text & "  > 10000 J"
		If (IEE > 10000) Then aux = "extrapolated to " & " IE" & "  /  " & LbIE.Text & "  > 10000 J"
		
		' With the range checks above, this keeps IEL < IEH <= IEE within 100..10000 J, so every
		' log is positive and IEE lies at or beyond IEH.
		If (IEL >= IEH) Then aux = "IE minimum, measured" & "  >=  " & "IE maximum, measured" '20150414
		If (IEH > IEE) Then aux = "IE maximum, measured" & "  >  " & "extrapolated to " & " IE" '20150414
		
		' The P and K checks follow the IE checks, so a pressure or rate error is reported ahead
		' of an energy error.
		If (PL < 1) Then aux = "IE minimum, measured" & "  /  " & LbPmax.Text & "  < 1 bar"
		If (PH < 1) Then aux = "IE maximum, measured" & "  /  " & LbPmax.Text & "  < 1 bar"
		
		If (KL < 1) Then aux = "IE minimum, measured" & "  /  " & LbKmax.Text & "  < 1 m.bar/s"
		If (KH < 1) Then aux = "IE maximum, measured" & "  /  " & LbKmax.Text & "  < 1 m.bar/s"
		
		If aux = "" Then
			' With IEL=100, IEH=1000, IEE=10000 the logs are 2, 3 and 4, so the factor is
			' (4-2)/(3-2)=2; PL=5 and PH=7 then give PX=5+2*2=9.
			PX = PL + (PH - PL) * (Math.Log10(IEE) - Math.Log10(IEL)) / (Math.Log10(IEH) - Math.Log10(IEL))
			KX = KL + (KH - KL) * (Math.Log10(IEE) - Math.Log10(IEL)) / (Math.Log10(IEH) - Math.Log10(IEL))
			' Pmax is shown with one decimal and Kmax is rounded to a whole number.
			result_Pmax.Text = PX.ToString("##0.0")
			result_Kmax.Text = KX.ToString("####0")
		Else
			result_Pmax.Text = ""
			result_Kmax.Text = ""
			aux = "Check:" & vbCrLf & aux
			MsgBox(aux, MsgBoxStyle.Information)
		End If
		
	End Sub
	
	''' <summary>
	''' Editing any input blanks the old results so that they cannot be read against changed values.
	''' </summary>
	Private Sub Txt_IEL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_IEL.TextChanged
		If FormLoaded Then ClearResults()
	End Sub
	
	Private Sub Txt_IEH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_IEH.TextChanged
		If FormLoaded Then ClearResults()
	End Sub
	
	Private Sub Txt_IEE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_IEE.TextChanged
		If FormLoaded Then ClearResults()
	End Sub
	
	Private Sub Txt_PL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_PL.TextChanged
		If FormLoaded Then ClearResults()
	End Sub
	
	Private Sub Txt_PH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_PH.TextChanged
		If FormLoaded Then ClearResults()
	End Sub
	
	Private Sub Txt_KL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_KL.TextChanged
		If FormLoaded Then ClearResults()
	End Sub
	
	Private Sub Txt_KH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_KH.TextChanged
		If FormLoaded Then ClearResults()
	End Sub
End Class
