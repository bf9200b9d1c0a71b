' Edits a set of ten test procedures, either the ones currently in use or those of a procedure
' file for a new test series. Two arrays in K_FILE drive the form. newDef holds the working values
' that are shown and edited, and tmpDef holds a baseline snapshot taken after each load, default,
' open, import, save or accept, which Check_Different compares against newDef to detect unsaved
' changes. Show_newDef writes procedure fx into the controls and Read_Fields reads them back, so
' every action that leaves a procedure first calls Read_Fields and then Check_Fields. The flags
' FormLoaded and all_update stop event handlers from reacting to changes the code makes itself.
Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class K_PROC
    Inherits System.Windows.Forms.Form
	'======================================================
	'  Subs in K_PROC.vb ( file: K_PROC.frm ):
	'
	' Private Sub K_PROC_Load()
	' Private Sub K_PROC_FormClosing()
	' Private Sub K_SETT_FormClosed()
	' Protected Overrides Sub OnKeyDown(ByVal kea As KeyEventArgs)
	' Private Sub MnuDefault_Click()
	' Private Sub cmdDefault_Click()
	' Private Sub MnuOpen_Click()
	' Private Sub cmdOpen_Click()
	' Private Sub MnuImport_Click()
	' Private Sub MnuSave_Click()
	' Private Sub cmdSave_Click()
	' Private Sub cmdOK_Click()
	' Private Sub Read_Fields(ByVal fx As Integer)
	' Private Function Check_Fields(ByVal fx As Integer) As Boolean
	' Private Function Check_Different() As Boolean
	' Private Sub Setup_cboProc(ByVal fx As Integer)
	' Private Sub Show_newDef(ByVal fx As Integer)
	' Private Sub CboSource_SelectionChangeCommitted()
	' Private Sub Show_CboSource(ByVal sSource As Short, ByVal iIE As Single)
	' Private Sub Show_sbProc()
	' Private Function Display_XPMax(ByVal type As Short, ByVal vv As Single) As String
	' Private Sub cboProc_TextUpdate()
	' Private Sub CboProc_SelectedIndexChanged()
	' Private Sub CboUnits_SelectedIndexChanged()
	' Private Sub lb_color_tests_Click()
	' Private Sub lb_color_mean_Click()
	' Private Sub lb_color_maximum_Click()
	' Private Function Color_Select(ByVal prev_color As Integer) As Integer
	' Private Sub Init_cbo()
	' Private Sub MnuHelp_Click()
	'======================================================

	Private Const iCboNone As Short = 0
	Private Const iCboChem As Short = 1
	Private Const iCboWire As Short = 2
	Private Const iCboPerm As Short = 3
  Private Const iCboCond As Short = 4

  ''' <summary>
  ''' Stays False until K_PROC_Load has filled the combos and shown the first procedure, so the
  ''' change handlers ignore the events those steps raise; FormClosed clears it again.
  ''' </summary>
  Dim FormLoaded As Boolean = False

  ''' <summary>
  ''' Re-entry guard used only by CboUnits_SelectedIndexChanged.
  ''' </summary>
  Dim cbo_update As Boolean = False   ' flag for change by combo only
  ''' <summary>
  ''' Set by Setup_cboProc and Show_newDef while they rewrite controls, so the procedure and unit
  ''' combo handlers skip those programmatic changes.
  ''' </summary>
  Dim all_update As Boolean = False  ' flag for change by all (also program)

  ''' <summary>
  ''' Index (0 to 9) of the procedure on screen; newDef(fx) is the record read from and written to
  ''' the controls, and it changes only after the current procedure has passed Check_Fields.
  ''' </summary>
  Dim fx As Integer
  ''' <summary>
  ''' Global password level saved at load, so FormClosed can restore it after the form has held it
  ''' at 40 while open.
  ''' </summary>
  Dim prev_psw As Short
  '
	Private Sub K_PROC_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    ' With On Error Resume Next a failing step is skipped and the rest of the setup still runs.
    On Error Resume Next
    FormLoaded = False

		prev_psw = K_GBL.psw
		K_GBL.psw = 40   ' password level

    Top = K_USER.MainTop
    Left = CInt(K_GBL.MainRight - Me.Width)
    K_SUBS.Init_Panel(pnlCmd, False)

		Init_cbo()  ' initialize combos
    '
    '  show current proc-file
    '  -----------------------------------------------
		Me.Refresh()
		' In live mode (proc_current True) the form edits the procedures in use (Kproc) and offers
		' only OK. Otherwise it edits a procedure file, reading the user's file or passing an
		' empty path when none is set, and offers default, open and save instead of OK.
		If K_GBL.proc_current = True Then
      ' show current data
      Me.Text = " Procedures  -  current file"
      K_FILE.Copy_Kproc_to_newDef()     ' set data
      ' Copying into tmpDef makes the freshly loaded data the baseline, so closing without edits
      ' finds no difference.
      K_FILE.Copy_newDef_to_tmpDef()  ' save current data
      '
      cmdDefault.Visible = False
        '
      cmdOpen.Visible = False
        '
      cmdSave.Visible = False
        '
      MnuFile.Visible = False
        '
      cmdOK.Visible = True
        '
    Else
      '
      '  show general setting
      '  -----------------------------------------------
      Me.Text = " Procedures  -  new file  (general)"
      If K_USER.ProcFile <> "" Then
        K_FILE.ProcFile_Read(K_USER.ProcPath & K_USER.ProcFile)
      Else
        K_FILE.ProcFile_Read("")
      End If
      K_FILE.Copy_ProcDef_to_newDef(K_USER.Vessel)     ' set data
      K_FILE.Copy_newDef_to_tmpDef()  ' save current data
      '
      cmdDefault.Visible = True
        '
      cmdOpen.Visible = True
        '
      cmdSave.Visible = True
        '
      MnuFile.Visible = True
        '
      cmdOK.Visible = False
        '
    End If
    '
    '===================================================
    fx = K_GBL.fs  ' first selectable PROCEDURE

    ' Both calls run while FormLoaded is still False, so the combo events they raise change no
    ' data.
    Setup_cboProc(fx)   '   combo box 'Proc'
    Show_newDef(fx)     '   show data

		' HelpLang 1 replaces the tooltips with German texts; any other value keeps the tooltips
		' already set.
		If K_USER.HelpLang = 1 Then
			ToolTip1.SetToolTip(Me.cmdOpen, " Prozeduren-Datei öffnen ")
			ToolTip1.SetToolTip(Me.cmdSave, " Datei speichern als ... ")
			ToolTip1.SetToolTip(Me.cmdDefault, " Standard-Einstellungen laden ")
			ToolTip1.SetToolTip(Me.cmdOK, " Einstellungen speichern ")
			sbp_Filename.ToolTipText = " Dateinamen "
			sbp_User.ToolTipText = " geändert von ... "
			sbp_Date.ToolTipText = " Datum der letzten Änderung "
			sbp_Vessel.ToolTipText = " Typ des Behälters "
		End If

    ' Only from here on do the change handlers act on user input.
    FormLoaded = True

	End Sub
	'
	Private Sub K_PROC_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    Dim txt As String

    ' The shown procedure is read first, so edits not yet committed by switching procedures count
    ' in the comparison. Setting e.Cancel keeps the form open with its data.
    Read_Fields(fx)

		If Check_Different() Then
			txt = "Procedure changed !" & vbCr & "Quit anyway ?"
			If MsgBox(txt, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = VB.MsgBoxResult.No Then
				e.Cancel = True
				Exit Sub
			End If
		End If
    '
	End Sub
	'
  Private Sub K_SETT_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    '
    FormLoaded = False
    ' Restores the password level that was in force before the form opened.
    K_GBL.psw = prev_psw

  End Sub
  '
	Protected Overloads Overrides Sub OnKeyDown(ByVal kea As System.Windows.Forms.KeyEventArgs)
	End Sub
	'
	Private Sub MnuDefault_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuDefault.Click
		' Menu entries reuse the button handlers, so both paths behave the same.
		cmdDefault_Click(cmdDefault, New System.EventArgs())
	End Sub
	'
	Private Sub cmdDefault_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefault.Click

		Dim txt As String

		txt = "Load default settings ?  "
		If MsgBox(txt, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = VB.MsgBoxResult.No Then
			Exit Sub
		End If

		' Clearing ProcFile makes Show_sbProc show "default" as the file name.
		K_USER.ProcFile = ""
		K_FILE.ProcFile_Default()
		K_FILE.Copy_ProcDef_to_newDef(K_USER.Vessel)
		' Resets the baseline so that the defaults just loaded do not count as unsaved changes.
		K_FILE.Copy_newDef_to_tmpDef()
		Setup_cboProc(fx)
		Show_newDef(fx)
		K_USER.USER_modified = True
	End Sub
	'
	Private Sub MnuOpen_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuOpen.Click
		cmdOpen_Click(cmdOpen, New System.EventArgs())
	End Sub
	'
	Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpen.Click

		' The working data is replaced only when the dialog reports success; on cancel newDef and
		' the controls stay as they were.
		If K_FILE.ProcFile_Open_Dialog Then

			K_FILE.Copy_ProcDef_to_newDef(K_USER.Vessel)
			K_FILE.Copy_newDef_to_tmpDef()
			Setup_cboProc(fx)
			Show_newDef(fx)
      K_USER.USER_modified = True
    End If
    '
  End Sub
	'
	Private Sub MnuImport_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuImport.Click

		Dim datfile As String  ' datafile
    Dim exitmark As Boolean

    exitmark = False
		' Imported data is kept only if it is then saved under a new name; otherwise the block
		' below reloads the previous file.
		If K_FILE_6.ProcFile_Import_Dialog(K_USER.Vessel) Then
      '
      ' create proposal for test data file
      '-------------------------------------------------
      datfile = "proc_" & K_FILE.ProcHeader(K_USER.Vessel).filename.ToLower
      datfile = Replace(datfile, ".usr", ".dat")
      K_FILE.Copy_ProcDef_to_newDef(K_USER.Vessel)

      If K_FILE.ProcFile_Save_Dialog(datfile) Then
        '
        K_FILE.Copy_ProcDef_to_newDef(K_USER.Vessel)
        K_FILE.Copy_newDef_to_tmpDef()
        Setup_cboProc(fx)
        Show_newDef(fx)
        K_USER.USER_modified = True
        exitmark = True
        '
      End If
      '
    End If

    ' Import or save was cancelled, so the user's file (or the empty path) is read again and
    ' becomes the new baseline, discarding the imported records.
    If Not exitmark Then
      '
      '
      If K_USER.ProcFile <> "" Then
        K_FILE.ProcFile_Read(K_USER.ProcPath & K_USER.ProcFile)
      Else
        K_FILE.ProcFile_Read("")
      End If

      K_FILE.Copy_ProcDef_to_newDef(K_USER.Vessel)      ' set data
      K_FILE.Copy_newDef_to_tmpDef()  ' save current data
      Setup_cboProc(fx)
      Show_newDef(fx)
      '
    End If
    '
  End Sub
  '
	Private Sub MnuSave_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuSave.Click
		cmdSave_Click(cmdSave, New System.EventArgs())
	End Sub
	'
	Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

		' Values are read and range-checked before the save dialog; a failed check shows its
		' message and nothing is saved.
		Read_Fields(fx)

    If Not Check_Fields(fx) Then Exit Sub
    ' The baseline is reset only after a completed save, so the changes no longer count
    ' as unsaved.
    If Not K_FILE.ProcFile_Save_Dialog(K_USER.ProcFile) Then Exit Sub
		K_FILE.Copy_newDef_to_tmpDef()
		' The names are rebuilt so renamed procedures appear in the list, with fx still selected.
		Setup_cboProc(fx)

    Show_newDef(fx)
    K_USER.USER_modified = True

  End Sub
	'
	Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
    '
    '   accept data
    '---------------------------------------------------------------

    Read_Fields(fx)

    If Not Check_Fields(fx) Then Exit Sub ' data ranges ok ?

    ' Only when something differs is the header stamped with the current user and time and newDef
    ' copied into Kproc. Because tmpDef then equals newDef, the Close below passes FormClosing
    ' without asking.
    If Check_Different() Then
      With K_FILE.newPHeader
        .filename = K_USER.DefFile
        .password = K_USER.myUser.password
        .username = K_USER.myUser.username
        .signature = K_USER.myUser.signature
        .modi_date = Now
        .modified = True
      End With
      K_FILE.Copy_newDef_to_Kproc()  ' set proc-parameters to current value
      K_FILE.Copy_newDef_to_tmpDef()  ' save current data
      K_GBL.proc_modi = True
    End If
    '
    Me.Close()
		'
  End Sub
	'
	Private Sub Read_Fields(ByVal fx As Integer)
		'
    Dim value As Single = 0.0
    Dim XType As Short

    ' If a statement raises an error, execution continues with the next one, so a field whose read
    ' fails keeps its earlier value in newDef.
    On Error Resume Next

    K_FILE.newDef(fx).tvSet = K_SUBS.GetShort(cbotv.Text)
    K_FILE.newDef(fx).Pex_NI = K_SUBS.GetSingle(cboNI_Pex.Text)
    K_FILE.newDef(fx).Pm_NI = K_SUBS.GetSingle(cboNI_Pm.Text)

    K_FILE.newDef(fx).Inertgas = Inertgas.Text.Trim   ' 3.22
    K_FILE.newDef(fx).XParName = XPName.Text.Trim
    K_FILE.newDef(fx).XParUnit = XPUnit.Text.Trim

    ' IgnSource from selection of cboSource, beginning with 1
    Select Case cboSource.SelectedIndex

      ' Combo positions are not the stored codes: position 2 (exploding wire) stores 4 and
      ' position 4 (condenser discharge) stores 2, the inverse of the table in Show_newDef. For
      ' example, choosing "Condenser discharge" (index 4) stores IgnSource 2.
      Case 1  ' chemical ignition
        K_FILE.newDef(fx).IgnSource = 1

      Case 2    ' exploding wire
        K_FILE.newDef(fx).IgnSource = 4

      Case 3    ' permanent spark
        K_FILE.newDef(fx).IgnSource = 3

      Case 4    ' condenser discharge
        K_FILE.newDef(fx).IgnSource = 2

      Case Else ' no ignition

        K_FILE.newDef(fx).IgnSource = 0

    End Select

    ' Show_CboSource makes exactly one of these five controls visible for codes 0 to 4, and the
    ' energy is read from that one. Later lines overwrite earlier ones, and value stays 0 if none
    ' is visible.
    If CboChem.Visible Then value = K_SUBS.Get_IE(CboChem.Text)
    If CboWire.Visible Then value = K_SUBS.Get_IE(CboWire.Text)
    If CboCond.Visible Then value = K_SUBS.Get_IE(CboCond.Text)
    If IE_Perm.Visible Then value = K_SUBS.Get_IE(IE_Perm.Text)
    If IE_none.Visible Then value = K_SUBS.Get_IE(IE_none.Text)
    K_FILE.newDef(fx).IE = value

    ' Only the visible concentration combo is read: unit index 0 stores ConcType 0 from the g/m3
    ' list, any other index stores 1 from the % V/V list.
    If cboUnit.SelectedIndex = 0 Then
      K_FILE.newDef(fx).ConcType = 0  ' g/m3
      K_FILE.newDef(fx).Conc = K_SUBS.GetSingle(cbogm3.Text)
      '
    Else
      K_FILE.newDef(fx).ConcType = 1  ' % V/V
      K_FILE.newDef(fx).Conc = K_SUBS.GetSingle(cboVol.Text)
      '
    End If

    K_FILE.newDef(fx).XParMax = K_SUBS.GetSingle(XPMax.Text)
    '
    ' graph values
    XType = K_GRAPH.Get_XY_Type(cboPic_1X.SelectedIndex)
    If XType >= 0 Then K_FILE.newDef(fx).Pic1_X = XType

    XType = K_GRAPH.Get_XY_Type(cboPic_1Y.SelectedIndex)
    If XType >= 0 Then K_FILE.newDef(fx).Pic1_Y = XType
    '
    XType = K_GRAPH.Get_XY_Type(cboPic_2X.SelectedIndex)
    If XType >= 0 Then K_FILE.newDef(fx).Pic2_X = XType
    '
    XType = K_GRAPH.Get_XY_Type(cboPic_2Y.SelectedIndex)
    If XType >= 0 Then K_FILE.newDef(fx).Pic2_Y = XType
    '
    Select Case cboInterpol.SelectedIndex

      ' "no" (index 0) stores Interpolation 2 and "linear" stores 0; Show_newDef shows 0 as
      ' "linear" and every other value as "no".
      Case 0
        K_FILE.newDef(fx).Interpolation = 2
        '
      Case Else   ' 1
        K_FILE.newDef(fx).Interpolation = 0
        '
    End Select
    '
    K_FILE.newDef(fx).show_t1min = chk_t1min.Checked
    K_FILE.newDef(fx).show_Pmax = chk_Pmax.Checked
    K_FILE.newDef(fx).show_dPdt = chk_dPdt.Checked
    K_FILE.newDef(fx).show_Kmax = chk_Kmax.Checked
    K_FILE.newDef(fx).show_LEL = chk_LEL.Checked
    K_FILE.newDef(fx).show_LOC = chk_LOC.Checked
    '
  End Sub
	'
	Private Function Check_Fields(ByVal fx As Integer) As Boolean
		'
    Dim maxval As String

    ' The checks run in order and stop at the first failure with one message, so the result is
    ' True only if all four ranges hold. For example, tvSet 1500 fails at once and IE is not
    ' checked.
    Check_Fields = True

    If K_FILE.newDef(fx).tvSet < 0 Or K_FILE.newDef(fx).tvSet > 1200 Then
      MsgBox("0 <=  tv  <= 1200  ", MsgBoxStyle.Information, "Check:")
      Check_Fields = False
      Exit Function
    End If

    ' IE is accepted from 0 to 10000 inclusive.
    If K_FILE.newDef(fx).IE < 0 Or K_FILE.newDef(fx).IE > 10000 Then
      MsgBox("IE <= 10kJ  ", MsgBoxStyle.Information, "Check:")
      Check_Fields = False
      Exit Function
    End If

    ' The tested range is 0 to 9999 for both units; only the message text depends on ConcType.
    If K_FILE.newDef(fx).Conc < 0 Or K_FILE.newDef(fx).Conc > 9999 Then
      If K_FILE.newDef(fx).ConcType = 0 Then
        MsgBox("0 <=  conc. <= 9999 g/m3  ", MsgBoxStyle.Information, "Check:")
      Else
        MsgBox("0 <=  conc. <= 999 % V/V  ", MsgBoxStyle.Information, "Check:")
      End If
      Check_Fields = False
      Exit Function
    End If

    If K_FILE.newDef(fx).XParMax < 0 Or K_FILE.newDef(fx).XParMax > 9999 Then
      '
      Select Case K_FILE.newDef(fx).XParType
        Case 4
          maxval = "99"
        Case 3
          maxval = "999"
        Case Else
          maxval = "9999"
      End Select

      MsgBox("0 <=  xpar max.  <= " & maxval & "  ", MsgBoxStyle.Information, "Check:")
      Check_Fields = False
      Exit Function
    End If

  End Function

  ''' <summary>
  ''' Compares baseline tmpDef with working newDef field by field for every index and returns True
  ''' on any difference. Names, inert gas and XPar texts are compared after trimming, so added
  ''' leading or trailing blanks do not count as a change.
  ''' </summary>
  Private Function Check_Different() As Boolean

    Dim i As Integer
    '

    Check_Different = False

    ' All ten procedures are compared, not only the one shown. The loop stops at the first
    ' difference.
    For i = 0 To 9

      If K_FILE.tmpDef(i).Name.Trim <> K_FILE.newDef(i).Name.Trim Then Check_Different = True
      If Not K_FILE.tmpDef(i).tvSet = K_FILE.newDef(i).tvSet Then Check_Different = True
      If Not K_FILE.tmpDef(i).IE = K_FILE.newDef(i).IE Then Check_Different = True
      If Not K_FILE.tmpDef(i).IgnSource = K_FILE.newDef(i).IgnSource Then Check_Different = True

      If K_FILE.tmpDef(i).Pex_NI <> K_FILE.newDef(i).Pex_NI Then Check_Different = True
      If K_FILE.tmpDef(i).Pm_NI <> K_FILE.newDef(i).Pm_NI Then Check_Different = True
      '
      If K_FILE.tmpDef(i).ConcType <> K_FILE.newDef(i).ConcType Then Check_Different = True
      If K_FILE.tmpDef(i).Conc <> K_FILE.newDef(i).Conc Then Check_Different = True
      If K_FILE.tmpDef(i).Inertgas.Trim <> K_FILE.newDef(i).Inertgas.Trim Then Check_Different = True
      '
      If K_FILE.tmpDef(i).XParName.Trim <> K_FILE.newDef(i).XParName.Trim Then Check_Different = True
      If K_FILE.tmpDef(i).XParUnit.Trim <> K_FILE.newDef(i).XParUnit.Trim Then Check_Different = True

      If K_FILE.tmpDef(i).XParMax <> K_FILE.newDef(i).XParMax Then Check_Different = True
      If K_FILE.tmpDef(i).XParType <> K_FILE.newDef(i).XParType Then Check_Different = True
      '
      If K_FILE.tmpDef(i).Pic1_X <> K_FILE.newDef(i).Pic1_X Then Check_Different = True
      If K_FILE.tmpDef(i).Pic1_Y <> K_FILE.newDef(i).Pic1_Y Then Check_Different = True

      If K_FILE.tmpDef(i).Pic2_X <> K_FILE.newDef(i).Pic2_X Then Check_Different = True
      If K_FILE.tmpDef(i).Pic2_Y <> K_FILE.newDef(i).Pic2_Y Then Check_Different = True
      '
      If K_FILE.tmpDef(i).SCol <> K_FILE.newDef(i).SCol Then Check_Different = True
      If K_FILE.tmpDef(i).MCol <> K_FILE.newDef(i).MCol Then Check_Different = True
      If K_FILE.tmpDef(i).XCol <> K_FILE.newDef(i).XCol Then Check_Different = True
      '
      If K_FILE.tmpDef(i).Interpolation <> K_FILE.newDef(i).Interpolation Then Check_Different = True
      '
      If K_FILE.tmpDef(i).show_Pmax <> K_FILE.newDef(i).show_Pmax Then Check_Different = True
      If K_FILE.tmpDef(i).show_dPdt <> K_FILE.newDef(i).show_dPdt Then Check_Different = True
      If K_FILE.tmpDef(i).show_Kmax <> K_FILE.newDef(i).show_Kmax Then Check_Different = True
      If K_FILE.tmpDef(i).show_LEL <> K_FILE.newDef(i).show_LEL Then Check_Different = True
      If K_FILE.tmpDef(i).show_LOC <> K_FILE.newDef(i).show_LOC Then Check_Different = True
      '
      If K_FILE.tmpDef(i).show_t1min <> K_FILE.newDef(i).show_t1min Then Check_Different = True

      If Check_Different Then Exit For
    Next

  End Function
	'
  Private Sub Setup_cboProc(ByVal fx As Integer)
    '
    Dim fno As Integer
    '
    all_update = True
    ' The list is rebuilt from all ten newDef names, so a position in cboProc equals a procedure
    ' index; fx must lie between 0 and 9. The all_update flag keeps TextUpdate and
    ' SelectedIndexChanged from treating the rebuild as a user choice.
    cboProc.Items.Clear()
    '
    For fno = 0 To 9
      cboProc.Items.Add(K_FILE.newDef(fno).Name.Trim)
    Next fno

    cboProc.SelectedIndex = fx
    all_update = False

	End Sub
	'
  Private Sub Show_newDef(ByVal fx As Integer)
    '
    Dim i As Short

    ' Errors while filling a control are skipped so the remaining controls are still filled.
    On Error Resume Next

    ' Suppresses the unit and procedure combo handlers while the controls are rewritten.
    all_update = True

		LblFNo.Text = CStr(fx)
'
' Unit
'----------------------------------------------------------
    If K_FILE.newDef(fx).ConcType = 0 Then
      cboUnit.SelectedIndex = 0  ' g/m3
      cbogm3.Visible = True
        '
      cboVol.Visible = False
        '
      cbogm3.Text = "  " & CStr(K_FILE.newDef(fx).Conc)
      '
    Else
      cboUnit.SelectedIndex = 1  ' %(V/V)
      cbogm3.Visible = False
        '
      cboVol.Visible = True
        '
      cboVol.Text = "  " & VB.Format(K_FILE.newDef(fx).Conc, "###0.0")
      '
    End If

    Inertgas.Text = K_FILE.newDef(fx).Inertgas
    XPName.Text = K_FILE.newDef(fx).XParName
    XPUnit.Text = K_FILE.newDef(fx).XParUnit
    ' A maximum of zero or less is shown as an empty field.
    If K_FILE.newDef(fx).XParMax > 0.0 Then
      XPMax.Text = CStr(K_FILE.newDef(fx).XParMax)
    Else
      XPMax.Text = ""
    End If
    ' Show_CboSource first makes the matching energy control visible and selects its entry.
    ' cboSource is then set through the inverse mapping (4 to index 2, 2 to index 4, unknown codes
    ' to 0). Setting SelectedIndex in code does not raise SelectionChangeCommitted.
    Show_CboSource(K_FILE.newDef(fx).IgnSource, K_FILE.newDef(fx).IE)
    Select Case K_FILE.newDef(fx).IgnSource
      Case 1
        cboSource.SelectedIndex = 1
      Case 4   ' exploding wire
        cboSource.SelectedIndex = 2
      Case 3
        cboSource.SelectedIndex = 3
      Case 2   ' condenser discharge
        cboSource.SelectedIndex = 4
      Case Else
        cboSource.SelectedIndex = 0
    End Select
    '
    cbotv.Text = "  " & CStr(K_FILE.newDef(fx).tvSet)
    '
    cboNI_Pm.Text = "  " & VB.Format(K_FILE.newDef(fx).Pm_NI, "###0.0")

    cboNI_Pex.Text = "  " & VB.Format(K_FILE.newDef(fx).Pex_NI, "###0.0")
    '
    For i = 0 To 12
      If K_FILE.newDef(fx).Pic1_X = K_GRAPH.Get_XY_Type(CShort(i)) Then
        cboPic_1X.SelectedIndex = CInt(i)
        Exit For
      End If
    Next i
    '
    For i = 0 To 12
      If K_FILE.newDef(fx).Pic1_Y = K_GRAPH.Get_XY_Type(CShort(i)) Then
        cboPic_1Y.SelectedIndex = CInt(i)
        Exit For
      End If
    Next i
    '
    For i = 0 To 12
      If K_FILE.newDef(fx).Pic2_X = K_GRAPH.Get_XY_Type(CShort(i)) Then
        cboPic_2X.SelectedIndex = CInt(i)
        Exit For
      End If
    Next i
    '
    For i = 0 To 12
      If K_FILE.newDef(fx).Pic2_Y = K_GRAPH.Get_XY_Type(CShort(i)) Then
        cboPic_2Y.SelectedIndex = CInt(i)
        Exit For
      End If
    Next i
    '
    lb_color_tests.ForeColor = System.Drawing.Color.FromArgb(CInt(K_FILE.newDef(fx).SCol))
    lb_color_mean.ForeColor = System.Drawing.Color.FromArgb(CInt(K_FILE.newDef(fx).MCol))
    lb_color_maximum.ForeColor = System.Drawing.Color.FromArgb(CInt(K_FILE.newDef(fx).XCol))
    '
    Select Case K_FILE.newDef(fx).Interpolation
      Case 0   ' default
        cboInterpol.SelectedIndex = 1
        '
      Case Else
        cboInterpol.SelectedIndex = 0
        '
    End Select
    '
    chk_t1min.Checked = K_FILE.newDef(fx).show_t1min
    chk_Pmax.Checked = K_FILE.newDef(fx).show_Pmax
    chk_dPdt.Checked = K_FILE.newDef(fx).show_dPdt
    chk_Kmax.Checked = K_FILE.newDef(fx).show_Kmax
    chk_LEL.Checked = K_FILE.newDef(fx).show_LEL
    chk_LOC.Checked = K_FILE.newDef(fx).show_LOC
    '
    Show_sbProc()
    '
    cboProc.Focus()
    ' Cleared only after focus moves to cboProc, so events raised by the focus change are still
    ' ignored.
    all_update = False
    '
  End Sub
  '
  Private Sub CboSource_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSource.SelectionChangeCommitted
    '
    ' after changing selection in cboSource (control ignition source)

    Dim Isource As Short
    Dim IE As Single


    ' bypass, if changes by program
    If Not FormLoaded Then Exit Sub

    ' old values
    Isource = K_FILE.newDef(fx).IgnSource
    ' The earlier energy is kept so the code can tell below whether the energy was reset.
    IE = K_FILE.newDef(fx).IE

    ' new values
    Select Case cboSource.SelectedIndex
      ' Same position-to-code table as Read_Fields: for example, index 2 gives code 4 (exploding
      ' wire).
      Case 0
        Isource = 0
      Case 1
        Isource = 1
      Case 2   ' exploding wire
        Isource = 4
      Case 4   ' condenser discharge
        Isource = 2
      Case 3
        Isource = 3
    End Select

    ' Called before IgnSource is updated and with the record's existing energy, so the newly
    ' visible energy combo selects the entry equal to that energy or falls back to its default
    ' entry.
    Show_CboSource(Isource, K_FILE.newDef(fx).IE)

    K_FILE.newDef(fx).IgnSource = Isource
    ' If the earlier energy differs from that of Kproc(K_GBL.fs), the energy in newDef is set to
    ' that value.
    If IE <> K_FILE.Kproc(K_GBL.fs).IE Then
      K_FILE.newDef(fx).IE = K_FILE.Kproc(K_GBL.fs).IE
    End If

    ' When the energy was changed above, only CboChem's text is rewritten with the new energy
    ' string.
    If IE <> K_FILE.newDef(fx).IE Then
      CboChem.Text = "  " & K_SUBS.Get_IE_string(K_FILE.newDef(fx).IE)
    End If


  End Sub
  '
  Private Sub Show_CboSource(ByVal sSource As Short, ByVal iIE As Single)
    '
    Dim found As Boolean = False
    Dim i As Integer

    ' Codes 0 to 4 each show one energy control; any other code hides all five.
    IE_none.Visible = sSource = 0
    CboChem.Visible = sSource = 1
    CboCond.Visible = sSource = 2
    CboWire.Visible = sSource = 4
    IE_Perm.Visible = sSource = 3

    Select Case sSource

      ' Selects the first item whose parsed energy equals iIE exactly as a Single. Without a match
      ' the chemical and condenser lists fall back to index 0, the wire list to index 1. Codes 0
      ' and 3 have no list, so their selection is left alone.
      Case 1

        For i = 0 To CboChem.Items.Count - 1
          If K_SUBS.Get_IE(CType(CboChem.Items(i).ToString, String)) = iIE Then
            CboChem.SelectedIndex = i
            found = True
            Exit For
          End If
        Next

        If Not found Then CboChem.SelectedIndex = 0

      Case 2

        For i = 0 To CboCond.Items.Count - 1
          If K_SUBS.Get_IE(CType(CboCond.Items(i).ToString, String)) = iIE Then
            CboCond.SelectedIndex = i
            found = True
            Exit For
          End If
        Next

        If Not found Then CboCond.SelectedIndex = 0

      Case 4

        For i = 0 To CboWire.Items.Count - 1
          If K_SUBS.Get_IE(CType(CboWire.Items(i).ToString, String)) = iIE Then
            CboWire.SelectedIndex = i
            found = True
            Exit For
          End If
        Next

        If Not found Then CboWire.SelectedIndex = 1
        '
    End Select
    '
  End Sub
  '
  Private Sub Show_sbProc()
    '
    If K_GBL.proc_current Then
      ' Live mode takes its data from Kprhead and Kequipm, and file mode from ProcFile and
      ' newPHeader. User and date are shown only when the live header is marked modified or a file
      ' is named, formatted as day-month-year, e.g. "5-Mar-2020".
      sbp_Filename.Text = " " & K_FILE.Kprhead.filename & " "
      If K_FILE.Kprhead.modified Then
        sbp_User.Text = " " & K_FILE.Kprhead.username & " "
        sbp_Date.Text = " " & VB.Format(K_FILE.Kprhead.modi_date, "d-MMM-yyyy") & " "
      Else
        sbp_User.Text = "  ---  "
        sbp_Date.Text = "  ---  "
      End If
      ' vessel or sphere
      If K_FILE.Kequipm.Vessel = 1 Then
        ' Vessel value 1 is shown as the 1 m3 vessel and every other value as the 20-l sphere.
        sbp_Vessel.Text = " 1m3 - vessel "
      Else
        sbp_Vessel.Text = " 20-l-sphere "
      End If
    Else
      If K_USER.ProcFile = "" Then
        sbp_Filename.Text = "  default  "
        sbp_User.Text = "  ---  "
        sbp_Date.Text = "  ---  "
      Else
        sbp_Filename.Text = " " & K_USER.ProcFile & " "
        sbp_User.Text = " " & K_FILE.newPHeader.username & " "
        sbp_Date.Text = " " & VB.Format(K_FILE.newPHeader.modi_date, "d-MMM-yyyy") & " "
      End If
      ' vessel or sphere ?
      If K_USER.Vessel = 1 Then
        sbp_Vessel.Text = " 1m3 - vessel "
      Else
        sbp_Vessel.Text = " 20-l-sphere "
      End If
    End If
    '
  End Sub
  '
  Private Function Display_XPMax(ByVal type As Short, ByVal vv As Single) As String
    '
    ' conversion and string for maximum
    Select Case type

      ' Types 3 and 4 scale the stored value: 250 becomes "25.0" for type 3 (divided by 10) and
      ' "2.50" for type 4 (divided by 100). Other types show a whole number, e.g. "250".
      Case 3  ' mg / cm 2
        Display_XPMax = VB.Format(vv / 10, "##0.0")
        '
      Case 4  ' mg /dm2
        Display_XPMax = VB.Format(vv / 100, "#0.00")
        '
      Case Else
        Display_XPMax = VB.Format(vv, "###0")
        '
    End Select

  End Function
	'
	Private Sub cboProc_TextUpdate(ByVal sender As Object, ByVal e As EventArgs) Handles cboProc.TextUpdate
    '
    ' This routine catches any new label, therefore a simultaneous update of the test series
    '
    If Not FormLoaded Then Exit Sub
    ' Typing in cboProc renames procedure fx in newDef at once; programmatic text changes are
    ' skipped through the flags.
    If all_update Then Exit Sub
    '
    K_FILE.newDef(fx).Name = cboProc.Text.Trim

  End Sub
  '

  Private Sub CboProc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProc.SelectedIndexChanged

    Dim i As Integer

    ' bypass, if changes by program
    If Not FormLoaded Then Exit Sub
    If all_update Then Exit Sub
    '
    i = cboProc.SelectedIndex
    ' Switching procedures first commits and validates the shown one. On failure the selection is
    ' set back to fx, which raises this event again with i equal to fx and so does nothing.
    If i <> fx Then  ' jump to new value, if current in cbo changed ?
      '
      Read_Fields(fx)
      If Not Check_Fields(fx) Then
        cboProc.SelectedIndex = fx
        Exit Sub
      End If
      '
      If K_FILE.newDef(fx).Name <> K_FILE.tmpDef(fx).Name.Trim Then
        ' Updates the list text of the old position so a name typed there stays visible after the
        ' switch.
        cboProc.Items(fx) = K_FILE.newDef(fx).Name
      End If
      ' fx moves only after the old procedure was stored, so Show_newDef loads the newly chosen
      ' record.
      fx = i
      Show_newDef(fx)
      '
    End If

	End Sub
	'
	Private Sub CboUnits_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit.SelectedIndexChanged

		' bypass, if changes by program
    If Not FormLoaded Then Exit Sub
    If all_update Then Exit Sub
    ' Prevents re-entry while this handler changes control visibility.
    If cbo_update Then Exit Sub

    ' Only swaps which concentration combo is visible; ConcType itself is stored by Read_Fields.
    cbo_update = True
    '
    If cboUnit.SelectedIndex = 0 Then
      '
      cbogm3.Visible = True
			cboVol.Visible = False
			'
		Else
      '
      cbogm3.Visible = False
			cboVol.Visible = True
			'
		End If
    cbo_update = False
		'
	End Sub
	'
	Private Sub lb_color_tests_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb_color_tests.Click

		' Color_Select returns the previous colour on cancel or error, so the label is then
		' redrawn unchanged.
		K_FILE.newDef(fx).SCol = Color_Select(K_FILE.newDef(fx).SCol)
    lb_color_tests.ForeColor = System.Drawing.Color.FromArgb(CInt(K_FILE.newDef(fx).SCol))

  End Sub
  '
  Private Sub lb_color_mean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb_color_mean.Click

    K_FILE.newDef(fx).MCol = Color_Select(K_FILE.newDef(fx).MCol)
    lb_color_mean.ForeColor = System.Drawing.Color.FromArgb(CInt(K_FILE.newDef(fx).MCol))

  End Sub
  '
  Private Sub lb_color_maximum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb_color_maximum.Click

    K_FILE.newDef(fx).XCol = Color_Select(K_FILE.newDef(fx).XCol)
    lb_color_maximum.ForeColor = System.Drawing.Color.FromArgb(CInt(K_FILE.newDef(fx).XCol))

  End Sub
  '
  Private Function Color_Select(ByVal prev_color As Integer) As Integer
    '
    ' this is a bad joke: in VB.NET, the color command loses a lot
    ' of colors between initialisation and edit fields.
    '-------------------------------------------------------------
    '
    Color_Select = prev_color

    ' The dialog belongs to K_MAIN and is shared; it opens on the previous colour, and any
    ' exception is swallowed so the previous colour is returned.
    Try
      With K_MAIN.ColorDialog1
        .AnyColor = True
        .AllowFullOpen = True
        .SolidColorOnly = False
        .Color = System.Drawing.Color.FromArgb(prev_color)
        ' A fixed palette of custom colours is loaded each time the dialog opens.
        .CustomColors = New Integer() {16711680, 16742144, 16768256, 12320512, 6749952,
            65280, 65467, 65535, 48127, 39423,
            26367, 255, 7799039, 16711935, 16711867, 16711799}
        '
        If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
          ' ToArgb includes the alpha channel, matching the FromArgb calls that display the stored
          ' value.
          Color_Select = .Color.ToArgb
        End If
        '
      End With    ' ColorDialog1

    Catch ex As Exception
      '
    End Try
    '
  End Function
  '
  Private Sub Init_cbo()

    Dim i As Integer
    Dim v As Double
    Dim XType As Short

    ' List entries carry two leading blanks, the same form in which Show_newDef writes values into
    ' these combos.
    cboUnit.Items.Clear()
    cboUnit.Items.Add("  g/m3")
    cboUnit.Items.Add("  % V/V")

    cbogm3.Items.Clear()
    cbogm3.Items.Add("  0")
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

    cboVol.Items.Clear()
    cboVol.Items.Add("  0")
    cboVol.Items.Add("  " & VB.Format(0.5, "0.0"))
    cboVol.Items.Add("  " & VB.Format(1, "0.0"))
    cboVol.Items.Add("  " & VB.Format(1.5, "0.0"))
    cboVol.Items.Add("  " & VB.Format(2, "0.0"))
    cboVol.Items.Add("  " & VB.Format(2.5, "0.0"))
    cboVol.Items.Add("  " & VB.Format(3, "0.0"))
    cboVol.Items.Add("  " & VB.Format(3.5, "0.0"))
    cboVol.Items.Add("  " & VB.Format(4, "0.0"))
    cboVol.Items.Add("  " & VB.Format(4.5, "0.0"))
    cboVol.Items.Add("  " & VB.Format(5, "0.0"))
    cboVol.Items.Add("  " & VB.Format(5.5, "0.0"))
    cboVol.Items.Add("  " & VB.Format(6, "0.0"))

    ' The order of these five entries must match the position-to-code tables in Read_Fields,
    ' Show_newDef and CboSource_SelectionChangeCommitted. The label at position 1 depends on which
    ' known name K_USER.igniters contains (case-insensitive), a blank setting gives a generic
    ' label, and any other setting shows Kequipm.igniters.
    cboSource.Items.Clear()
    cboSource.Items.Add("  -")

    If K_USER.igniters.ToLowerInvariant.Contains("sobbe") Then
      cboSource.Items.Add("  SOBBE  chemical igniter")
    ElseIf K_USER.igniters.ToLowerInvariant.Contains("simex") Then
      cboSource.Items.Add("  SIMEX  chemical igniter")
    ElseIf K_USER.igniters.Trim = "" Then
      cboSource.Items.Add("  chemical igniter")
    Else
      cboSource.Items.Add("  " & K_FILE.Kequipm.igniters)
    End If
    cboSource.Items.Add("  EXIS  exploding wire")
    cboSource.Items.Add("  Permanent spark")
    cboSource.Items.Add("  Condenser discharge")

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

    cbotv.Items.Clear()
    ' Vessel 0 offers one set of tv presets and any other vessel a different set; the field still
    ' accepts typed values checked by Check_Fields.
    If K_USER.Vessel = 0 Then
      cbotv.Items.Add("  0")
      cbotv.Items.Add("  60")
      cbotv.Items.Add("  120")
    Else
      cbotv.Items.Add("  0")
      cbotv.Items.Add("  550")
      cbotv.Items.Add("  600")
    End If
    '
    cboNI_Pm.Items.Clear()
    cboNI_Pex.Items.Clear()

    ' Steps of 0.1 from 0.0, each formatted with one decimal, fill both NI combos with the same
    ' entries.
    For v = 0.0 To 2.1 Step 0.1
      cboNI_Pm.Items.Add("  " & VB.Format(v, "0.0"))
      cboNI_Pex.Items.Add("  " & VB.Format(v, "0.0"))
    Next v
    '
    cboPic_1X.Items.Clear()
    cboPic_1Y.Items.Clear()
    cboPic_2X.Items.Clear()
    cboPic_2Y.Items.Clear()

    ' Thirteen entries per graph combo, so positions 0 to 12 line up with the loops in Show_newDef
    ' and the lookups in Read_Fields.
    For i = 0 To 12

      XType = K_GRAPH.Get_XY_Type(i) ' type of graph input
      cboPic_1X.Items.Add("  " & K_GRAPH.Get_XY_cboLabel(XType))
      cboPic_1Y.Items.Add("  " & K_GRAPH.Get_XY_cboLabel(XType))
      cboPic_2X.Items.Add("  " & K_GRAPH.Get_XY_cboLabel(XType))
      cboPic_2Y.Items.Add("  " & K_GRAPH.Get_XY_cboLabel(XType))

    Next i

    cboInterpol.Items.Clear()
    cboInterpol.Items.Add("  no")
    cboInterpol.Items.Add("  linear")
    '
    lb_color_tests.Text = "▬▬▬"
    lb_color_mean.Text = "▬▬▬"
    lb_color_maximum.Text = "▬▬▬"

  End Sub
  '
  Private Sub MnuHelp_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuHelp.Click
    ' HelpLang 1 opens one help document and any other value opens the other, matching the tooltip
    ' language chosen at load.
    If K_USER.HelpLang = 1 Then
      K_SUBS.GetHelp("B000_070.pdf")
    Else
      K_SUBS.GetHelp("B000_071.pdf")
    End If
  End Sub
  '
End Class
