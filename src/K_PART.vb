' Computes the fill pressures for preparing a gas, dust or inert-gas mixture in a 20 l sphere,
' with one of five scenarios picked by K_GBL.CalcType. On load, the form saves K_GBL.psw and
' overrides it. Init_PP then shows only the inputs and labels that scenario uses and fills in the
' defaults. Calculate, or the Enter key, reads and echoes the inputs, checks their ranges, derives
' three cumulative pressures Res1 to Res3 and writes them to Px_1 to Px_3. ErrorMessage reports
' problems in lbNote, and closing the form restores psw.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class K_PART
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Default side arm pressure, shown in Pxe on load with three decimals.
	''' </summary>
	Private Const PeDefault As Double = 0.1
	
	Dim Pe As Double ' side arm pressure
	Dim Pg As Double ' pressure of the fuel gas
	Dim Pn As Double ' pressure of the inert gas
	Dim Pa As Double ' barometric presure
	Dim Pi As Double ' initial (total) pressure
	Dim Pz As Double ' starting pressure in sphere
	''' <summary>
	''' Set to 1 at the start of every calculation, and replaced in cases 3 to 5 by the pressure
	''' before the dust container is emptied.
	''' </summary>
	Dim Pk As Double ' calculated (max.) pressure
	Dim Vk As Double ' sphere volume
	Dim Vst As Double ' volume of dust storage container
		
	Dim Lg As Double ' gas concentration
	Dim Lo As Double ' oxygen concentration
	''' <summary>
	''' Weighted mix of air already in the container at Pa and added gas with oxygen Lb2, up to Pz.
	''' </summary>
	Dim Lst As Double ' oxygen concentration in sphere after removal of dust (perm)
	
	Dim Lair As Double ' oxygen concentration in air
	Dim Lb1 As Double ' LAir1
	Dim Lb2 As Double ' LAir2
	
	''' <summary>
	''' Cumulative pressures after each filling step, expected not to decrease from Res1 to Res3.
	''' </summary>
	Dim Res1 As Double ' result pressure 1
	Dim Res2 As Double ' result pressure 2
	Dim Res3 As Double ' result pressure 3
	
	Dim FormLoaded As Boolean = False
	
	''' <summary>
	''' Holds the caller's psw so FormClosing can put it back.
	''' </summary>
	Dim prev_psw As Short
	
	
	Private Sub K_PART_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Any failure while positioning or initialising is skipped, so the form still opens with
		' whatever state was reached.
		On Error Resume Next
		FormLoaded = False
		
		prev_psw = K_GBL.psw
		' Overridden only while this form is open; FormClosing restores prev_psw.
		K_GBL.psw = 100
		
		Me.Top = K_USER.MainTop
		' Aligns the form's right edge with the main window's right edge.
		Me.Left = K_GBL.MainRight - Me.Width
		
		K_SUBS.Init_Panel(pnlCmd, False)
		Me.Refresh()
		
		Init_PP()
		
		If K_USER.HelpLang = 1 Then
			ToolTip1.SetToolTip(cmdCalculate, " Berechnen  (Eingabe-Taste) ")
		End If
		
		FormLoaded = True
		
	End Sub
	
	Private Sub K_PART_FormClosing(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		
		FormLoaded = False
		' Undoes the override made in K_PART_Load.
		K_GBL.psw = prev_psw
		
	End Sub
	
	Protected Overrides Sub OnKeyDown(ByVal kea As System.Windows.Forms.KeyEventArgs)
		Dim KeyCode As System.Windows.Forms.Keys = kea.KeyCode
		
		Select Case KeyCode
			Case System.Windows.Forms.Keys.Escape
				Me.Close()
			Case System.Windows.Forms.Keys.Return
				' Enter runs exactly the same path as clicking the button.
				CmdCalculate_Click(cmdCalculate, New System.EventArgs())
		End Select
		
	End Sub
	
	Private Sub CmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
		
		Try
			
			' Blanks the outputs and hides the note first, so a run that stops at a range check
			' leaves no stale results.
			ClearResults()
			
			' sphere volume 20 l:
			Vk = 20#
			
			' dust storage container 0.6 l:
			Vst = 0.6
			
			' oxygen concentration in air :
			Lair = 20.8
			
			' barometric pressure = 1 bar (abs.)
			Pa = 1#
			
			' negative starting pressure = 1 bar (abs.)
			Pk = 1#
			
			'Initialise pressures and concentrations
			Pn = 0#
			Pg = 0#
			
			' Inputs are parsed first and then written back, so the fields show the values that
			' were actually used.
			Pe = K_SUBS.GetDouble(Pxe.Text)
			Pi = K_SUBS.GetDouble(PiTxt.Text)
			Pz = K_SUBS.GetDouble(PzTxt.Text)
			
			Lb1 = K_SUBS.GetDouble(LAir1.Text)
			Lb2 = K_SUBS.GetDouble(LAir2.Text)
			Lo = K_SUBS.GetDouble(LO2.Text)
			Lg = K_SUBS.GetDouble(Lgas.Text)
			
			' write back formatted value:
			
			Pxe.Text = VB6.Format(Pe, "#0.000")
			PiTxt.Text = CStr(Pi)
			PzTxt.Text = CStr(Pz)
			LAir1.Text = CStr(Lb1)
			LAir2.Text = CStr(Lb2)
			LO2.Text = CStr(Lo)
			Lgas.Text = CStr(Lg)
			
			' check input values:
			If Pe > 1# Then
				ErrorMessage(1)
				Exit Sub
			End If
			
			If Pe < 0# Then
				ErrorMessage(1)
				Exit Sub
			End If
			
			If Pi > 3# Then
				ErrorMessage(2)
				Exit Sub
			End If
			
			If Pi < 0# Then
				ErrorMessage(2)
				Exit Sub
			End If
			
			If Pz > 30# Then
				ErrorMessage(3)
				Exit Sub
			End If
			
			If Pz < 20# Then
				ErrorMessage(3)
				Exit Sub
			End If
			
			' Lb1, Lb2 and Lo all share message 4, so the note does not say which oxygen value is
			' out of range.
			If Lb1 > 100 Then
				ErrorMessage(4)
				Exit Sub
			End If
			
			If Lb1 < 0 Then
				ErrorMessage(4)
				Exit Sub
			End If
			
			If Lb2 > 100 Then
				ErrorMessage(4)
				Exit Sub
			End If
			
			If Lb2 < 0 Then
				ErrorMessage(4)
				Exit Sub
			End If
			
			If Lo > 100 Then
				ErrorMessage(4)
				Exit Sub
			End If
			
			If Lo < 0 Then
				ErrorMessage(4)
				Exit Sub
			End If
			
			If Lg > 100 Then
				ErrorMessage(5)
				Exit Sub
			End If
			
			If Lg < 0 Then
				ErrorMessage(5)
				Exit Sub
			End If
			
			' content of form is safe, start calculation:
			
			Select Case K_GBL.CalcType
				
				' Example: Lg=10, Pi=1, Pe=0.1 gives Pg=0.1, Res1=0.2 and Res2=Res3=1.
				Case 1 ' quiescent mixture, no inert gas
					Pg = Lg * Pi / 100#
					Res1 = Pe + Pg
					Res2 = Pi
					Res3 = Pi
				
				Case 2 ' quiescent mixture
					Pg = Lg * Pi / 100 '#1 pressure of fuel gas
					' Inert gas pressure from an oxygen balance; with the defaults
					' Lo=Lb1=Lair=20.8, this reduces to Pn=-Pg.
					Pn = Pi * (1 - Lo / Lb1) + Pe * (Lair / Lb1 - 1) - Pg
					' A negative Pn cannot be filled, so Pn is clamped to 0 and Lo is solved from
					' the same balance with Pn=0, which shows the oxygen level reached without
					' inert gas.
					If Pn < 0# Then
						Pn = 0#
						' Example: Lb1=20.8, Pi=1, Pe=0.1, Pg=0.1 gives Lo=20.8*(1-0.1)=18.72,
						' written back to LO2.
						Lo = Lb1 * (1 - (Pg - Pe * (Lair / Lb1 - 1)) / Pi)
						LO2.Text = VB6.Format(Lo, "###.###")
						ErrorMessage(7)
					End If
					
					Res1 = Pe + Pg
					Res2 = Pe + Pg + Pn
					Res3 = Pi
				
				Case 3 ' turbulent mixing - no inert gas
					
					' The sphere is filled only to Pk, because emptying the container adds
					' (Pz-Pi)*Vst/Vk; Pi=1, Pz=21 gives 1-20*0.03=0.4.
					Pk = Pi - (Pz - Pi) * Vst / Vk
					
					Pg = Lg * Pi / 100 '#1 pressure of fuel gas
					
					Res1 = Pe + Pg
					Res2 = Pk
					Res3 = Pk
				
				Case 4 ' turbulent mixing
					
					Pg = Lg * Pi / 100 '#1 pressure of fuel gas
					
					Pk = Pi - (Pz - Pi) * Vst / Vk
					
					' Example: Pz=21, Pa=1, Lb2=20.8 gives Lst=20.8; a lower Lb2 pulls Lst towards
					' Lb2 as Pz rises.
					Lst = Lb2 * (1 - Pa / Pz) + Lair * Pa / Pz
					Pn = Pk - Pi * Lo / Lb1
					Pn = Pn - Pe * (1 - Lair / Lb1)
					' The oxygen carried in from the dust container reduces the inert gas needed
					' in the sphere.
					Pn = Pn + Lst / Lb1 * (Pz - Pi) * (Vst / Vk) - Pg
					If Pn < 0# Then
						Pn = 0#
						' Solves the case 4 balance for Lo with Pn=0; the three lines build the
						' numerator, then scale it by Lb1/Pi.
						Lo = Pk - Pe * (1 - Lair / Lb1)
						Lo = Lo + Lst / Lb1 * (Pz - Pi) * (Vst / Vk) - Pg
						Lo = Lo * Lb1 / Pi
						LO2.Text = VB6.Format(Lo, "###.###")
						ErrorMessage(7)
					End If
					
					Res1 = Pe + Pg
					Res2 = Pe + Pg + Pn
					Res3 = Pk
				
				Case 5 ' turbulent mixing  no fuel gas
					
					Pk = Pi - (Pz - Pi) * Vst / Vk
					
					Lst = Lb2 * (1 - Pa / Pz) + Lair * Pa / Pz
					Pn = Pk - Pi * Lo / Lb1
					Pn = Pn - Pe * (1 - Lair / Lb1)
					
					' There is no clamp here, so a negative Pn makes Res1 fall below Pe and
					' triggers message 6 below.
					Pn = Pn + Lst / Lb1 * (Pz - Pi) * (Vst / Vk)
					
					Res1 = Pe + Pn
					Res2 = Pk
					Res3 = Pk
				
				
			End Select
			
			' A drop of 0.001 or more between steps shows message 6; it replaces any message 7
			' note, yet the results are still written.
			If Pe >= Res1 + 0.001 Then
				ErrorMessage(6)
			End If
			If Res1 >= Res2 + 0.001 Then
				ErrorMessage(6)
			End If
			If Res2 >= Res3 + 0.001 Then
				ErrorMessage(6)
			End If
			
			' Written even when message 6 or 7 was shown.
			Px_1.Text = VB6.Format(Res1, "#0.000")
			Px_2.Text = VB6.Format(Res2, "#0.000")
			Px_3.Text = VB6.Format(Res3, "#0.000")
			
		Catch e As Exception
			
			' Any exception during parsing or calculation ends with message 0, and the outputs
			' stay blank from ClearResults.
			ErrorMessage(0)
			
		End Try
		
        Exit Sub
		
	End Sub
	
	Private Sub ClearResults()
		' clears output fields
		
		Px_1.Text = ""
		Px_2.Text = ""
		Px_3.Text = ""
		lbNote.Visible = False
		
	End Sub
	
	''' <summary>
	''' Maps a code to note text; code 7 is coloured TestW and all others MixOrange, and an unlisted
	''' code shows an empty note.
	''' </summary>
	Private Sub ErrorMessage(ByVal ErrNo As Short)
		
		'ErrNo:
		' 0 = error in input data !
		' 1 = 0 <= Pe <= 1 bar (abs.)
		' 2 = 0 <= Pi <= 3 bar (abs.)
		' 3 = 20 <= Pz <= 30 bar (abs.)
		' 4 = 0 <= oxygen concentration <= 100 %V/V
		' 5 = 0 <= gas concentration <= 100 %V/V
		' 6 = not applicable !
		' 7 = oxygen concentration reduced !
		
		Dim msg As String
		
		msg = ""
		Select Case ErrNo
			Case 0 ' error in input data !
				msg = "error in input data !"
			Case 1 ' 0 <= Pe <= 1 bar (abs.)
				msg = "0 <= Pe <= 1 bar (abs.)"
			Case 2 ' 0 <= Pi <= 3 bar (abs.)
				msg = "0 <= Pi <= 3 bar (abs.)"
			Case 3 ' 20 <= Pz <= 30 bar (abs.)
				msg = "20 <= Pz <= 30 bar (abs.)"
			Case 4 ' 0 <= oxygen concentration <= 100 %V/V
				msg = "0 <= oxygen <= 100 % V/V"
			Case 5 ' 0 <= gas concentration <= 100 %V/V
				msg = "0 <= gas <= 100 % V/V"
			Case 6 ' not applicable !
				msg = "not applicable !"
			Case 7 ' oxygen concentration reduced !
				msg = "oxygen concentration reduced !"
		End Select
		
		' The colour tells an adjusted oxygen value (7) apart from the errors.
		If ErrNo = 7 Then
			lbNote.BackColor = K_GBL.TestW
		Else
			lbNote.BackColor = K_GBL.MixOrange
		End If
		
		lbNote.Text = msg
		lbNote.Visible = True
		
	End Sub
	
	''' <summary>
	''' Resets the defaults and hides every scenario control, then reveals only those used by
	''' CalcType; a value outside 1 to 5 leaves them all hidden.
	''' </summary>
	Private Sub Init_PP()
		
		LAir1.Text = CStr(20.8)
		LAir2.Text = CStr(20.8)
		LO2.Text = CStr(20.8)
		Lgas.Text = CStr(0)
		Pxe.Text = VB6.Format(PeDefault, "#0.000")
		PiTxt.Text = CStr(1)
		PzTxt.Text = CStr(21)
		
		image_1.Visible = False
		image_2.Visible = False
		image_3.Visible = False
		image_4.Visible = False
		image_5.Visible = False
		
		bottle_0.Visible = False
		bottle_1.Visible = False
		bottle_2.Visible = False
		bottle_3.Visible = False
		
		PzTxt.Visible = False
		PzLbl.Visible = False
		
		LAir1.Visible = False
		LAir2.Visible = False
		
		Lblgas.Visible = False
		LblO2.Visible = False
		Lgas.Visible = False
		LO2.Visible = False
		
		Px_3.Visible = False
		
		lbNote.Visible = False
		
		lbProc_1.Text = ""
		lbProc_2.Text = ""
		lbProc_3.Text = ""
		
		Px_1.Text = ""
		Px_2.Text = ""
		Px_3.Text = ""
		
		lb_1.Text = ""
		lb_2.Text = ""
		lb_3.Text = ""
		
		Select Case K_GBL.CalcType
			
			Case 1 '  quiescent mixture, no inert gas
				Me.Text = " Gas / Air,   quiescent"
				image_1.Visible = True
				bottle_0.Visible = True
				' bottle_2 and bottle_3 are relabelled "air" only in cases 1 and 3, where no inert
				' gas is used.
				bottle_2.Text = "air"
				bottle_2.Visible = True
				Lblgas.Visible = True
				Lgas.Visible = True
				lbProc_1.Text = "2. add fuel gas to"
				lbProc_2.Text = "3. add air to"
				lb_1.Text = "Pg"
				lb_2.Text = "Pi"
			
			Case 2 ' quiescent mixture
				Me.Text = " Gas / Air / Inert gas,   quiescent"
				image_2.Visible = True
				bottle_0.Visible = True
				bottle_1.Visible = True
				bottle_2.Visible = True
				LAir1.Visible = True
				Lblgas.Visible = True
				LblO2.Visible = True
				Lgas.Visible = True
				LO2.Visible = True
				lbProc_1.Text = "2. add  fuel gas to"
				lbProc_2.Text = "3. add inert gas to"
				lbProc_3.Text = "4. add air to"
				lb_1.Text = "Pg"
				lb_2.Text = "Pn"
				lb_3.Text = "Pi"
				Px_3.Visible = True
			
			Case 3 ' turbulent mixing - no inert gas
				Me.Text = " Dust / Gas / Air,   turbulent"
				image_3.Visible = True
				bottle_0.Visible = True
				bottle_2.Text = "air"
				bottle_2.Visible = True
				bottle_3.Text = "air"
				bottle_3.Visible = True
				' Pz only matters for the turbulent cases, so its input is shown only in cases 3
				' to 5.
				PzTxt.Visible = True
				PzLbl.Visible = True
				Lblgas.Visible = True
				Lgas.Visible = True
				lbProc_1.Text = "2. add fuel gas to"
				lbProc_2.Text = "3. add air to"
				lb_1.Text = "Pg"
				lb_2.Text = "Pk"
			
			Case 4 ' turbulent mixing
				Me.Text = " Dust / Gas / Air / Inert gas,   turbulent"
				image_4.Visible = True
				bottle_0.Visible = True
				bottle_1.Visible = True
				bottle_2.Visible = True
				bottle_3.Visible = True
				PzTxt.Visible = True
				PzLbl.Visible = True
				LAir1.Visible = True
				LAir2.Visible = True
				Lblgas.Visible = True
				LblO2.Visible = True
				Lgas.Visible = True
				LO2.Visible = True
				lbProc_1.Text = "2. add  fuel gas to"
				lbProc_2.Text = "3. add inert gas to"
				lbProc_3.Text = "4. add air to"
				lb_1.Text = "Pg"
				lb_2.Text = "Pn"
				lb_3.Text = "Pk"
				Px_3.Visible = True
			
			Case 5 ' turbulent mixing  no fuel gas
				Me.Text = " Dust / Air / Inert gas,   turbulent"
				image_5.Visible = True
				bottle_1.Visible = True
				bottle_2.Visible = True
				bottle_3.Visible = True
				PzTxt.Visible = True
				PzLbl.Visible = True
				LAir1.Visible = True
				LAir2.Visible = True
				LblO2.Visible = True
				LO2.Visible = True
				lbProc_1.Text = "2. add inert gas to"
				lbProc_2.Text = "3. add air to"
				lb_1.Text = "Pn"
				lb_2.Text = "Pk"
			
		End Select
		
		' preset focus:
		
		If Lgas.Visible = True Then
			' Focus goes to the gas input when shown, otherwise to oxygen; case 5 has no gas, so
			' it lands on LO2.
			Me.ActiveControl = Lgas
		ElseIf LO2.Visible = True Then 
			Me.ActiveControl = LO2
		End If
		
	End Sub
	
	Private Sub MnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuHelp.Click
		If K_USER.HelpLang = 1 Then
			' The help PDF is chosen by HelpLang, the same setting that switches the Calculate
			' tooltip on load.
			K_SUBS.GetHelp("B000_070.pdf")
		Else
			K_SUBS.GetHelp("B000_071.pdf")
		End If
		
	End Sub
End Class
