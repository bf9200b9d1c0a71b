<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K_PROC
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents XPName As System.Windows.Forms.TextBox
	Public WithEvents XPUnit As System.Windows.Forms.TextBox
	Public WithEvents XPMax As System.Windows.Forms.TextBox
	Public WithEvents lb_10 As System.Windows.Forms.Label
	Public WithEvents lb_11 As System.Windows.Forms.Label
	Public WithEvents lb_12 As System.Windows.Forms.Label
	Public WithEvents fr_Par_4 As System.Windows.Forms.GroupBox
	Public WithEvents cboPic_2X As System.Windows.Forms.ComboBox
	Public WithEvents cboPic_2Y As System.Windows.Forms.ComboBox
	Public WithEvents fr_Par_3 As System.Windows.Forms.GroupBox
	Public WithEvents cboPic_1X As System.Windows.Forms.ComboBox
	Public WithEvents cboPic_1Y As System.Windows.Forms.ComboBox
	Public WithEvents fr_Par_2 As System.Windows.Forms.GroupBox
	Public WithEvents cbotv As System.Windows.Forms.ComboBox
	Public WithEvents lb_1 As System.Windows.Forms.Label
	Public WithEvents lb_6 As System.Windows.Forms.Label
	Public WithEvents fr_Par_1 As System.Windows.Forms.GroupBox
	Public WithEvents cbogm3 As System.Windows.Forms.ComboBox
	Public WithEvents cboUnit As System.Windows.Forms.ComboBox
	Public WithEvents cboVol As System.Windows.Forms.ComboBox
	Public WithEvents lb_2 As System.Windows.Forms.Label
	Public WithEvents lb_7 As System.Windows.Forms.Label
	Public WithEvents fr_Par_0 As System.Windows.Forms.GroupBox
	Public WithEvents cboProc As System.Windows.Forms.ComboBox
	Public WithEvents LblFNo As System.Windows.Forms.Label
	Public WithEvents fr_Set As System.Windows.Forms.GroupBox
	Public WithEvents MnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K_PROC))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdDefault = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.fr_Par_4 = New System.Windows.Forms.GroupBox()
        Me.XPName = New System.Windows.Forms.TextBox()
        Me.XPUnit = New System.Windows.Forms.TextBox()
        Me.XPMax = New System.Windows.Forms.TextBox()
        Me.lb_10 = New System.Windows.Forms.Label()
        Me.lb_11 = New System.Windows.Forms.Label()
        Me.lb_12 = New System.Windows.Forms.Label()
        Me.fr_Par_3 = New System.Windows.Forms.GroupBox()
        Me.lbPic_2X = New System.Windows.Forms.Label()
        Me.lbPic_2Y = New System.Windows.Forms.Label()
        Me.cboPic_2X = New System.Windows.Forms.ComboBox()
        Me.cboPic_2Y = New System.Windows.Forms.ComboBox()
        Me.fr_Par_2 = New System.Windows.Forms.GroupBox()
        Me.lbPic_1X = New System.Windows.Forms.Label()
        Me.lbPic_1Y = New System.Windows.Forms.Label()
        Me.cboPic_1X = New System.Windows.Forms.ComboBox()
        Me.cboPic_1Y = New System.Windows.Forms.ComboBox()
        Me.fr_Par_1 = New System.Windows.Forms.GroupBox()
        Me.cboSource = New System.Windows.Forms.ComboBox()
        Me.cbotv = New System.Windows.Forms.ComboBox()
        Me.lb_1 = New System.Windows.Forms.Label()
        Me.lb_6 = New System.Windows.Forms.Label()
        Me.fr_Par_0 = New System.Windows.Forms.GroupBox()
        Me.Inertgas = New System.Windows.Forms.TextBox()
        Me.lb_inert = New System.Windows.Forms.Label()
        Me.cbogm3 = New System.Windows.Forms.ComboBox()
        Me.cboUnit = New System.Windows.Forms.ComboBox()
        Me.cboVol = New System.Windows.Forms.ComboBox()
        Me.lb_2 = New System.Windows.Forms.Label()
        Me.lb_7 = New System.Windows.Forms.Label()
        Me.fr_Set = New System.Windows.Forms.GroupBox()
        Me.cboProc = New System.Windows.Forms.ComboBox()
        Me.LblFNo = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.MnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.sbProc = New System.Windows.Forms.StatusStrip()
        Me.sbp_Filename = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbp_User = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbp_Date = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbp_Note = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbp_Vessel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlCmd = New System.Windows.Forms.Panel()
        Me.fr_Par_5 = New System.Windows.Forms.GroupBox()
        Me.lb_NI = New System.Windows.Forms.Label()
        Me.lbPm = New System.Windows.Forms.Label()
        Me.cboNI_Pex = New System.Windows.Forms.ComboBox()
        Me.lbPex = New System.Windows.Forms.Label()
        Me.cboNI_Pm = New System.Windows.Forms.ComboBox()
        Me.fr_Par_6 = New System.Windows.Forms.GroupBox()
        Me.chk_t1min = New System.Windows.Forms.CheckBox()
        Me.chk_LOC = New System.Windows.Forms.CheckBox()
        Me.chk_LEL = New System.Windows.Forms.CheckBox()
        Me.chk_Kmax = New System.Windows.Forms.CheckBox()
        Me.chk_dPdt = New System.Windows.Forms.CheckBox()
        Me.chk_Pmax = New System.Windows.Forms.CheckBox()
        Me.fr_Par_7 = New System.Windows.Forms.GroupBox()
        Me.lb_interpol = New System.Windows.Forms.Label()
        Me.cboInterpol = New System.Windows.Forms.ComboBox()
        Me.lb_color_maximum = New System.Windows.Forms.Label()
        Me.lb_color_mean = New System.Windows.Forms.Label()
        Me.lb_color_tests = New System.Windows.Forms.Label()
        Me.lb_tests = New System.Windows.Forms.Label()
        Me.lb_mean = New System.Windows.Forms.Label()
        Me.lb_maximum = New System.Windows.Forms.Label()
        Me.CboChem = New System.Windows.Forms.ComboBox
        Me.CboCond = New System.Windows.Forms.ComboBox
        Me.CboWire = New System.Windows.Forms.ComboBox
        Me.IE_Perm = New System.Windows.Forms.Label
        Me.IE_none = New System.Windows.Forms.Label
        Me.fr_Par_4.SuspendLayout()
        Me.fr_Par_3.SuspendLayout()
        Me.fr_Par_2.SuspendLayout()
        Me.fr_Par_1.SuspendLayout()
        Me.fr_Par_0.SuspendLayout()
        Me.fr_Set.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.sbProc.SuspendLayout()
        Me.pnlCmd.SuspendLayout()
        Me.fr_Par_5.SuspendLayout()
        Me.fr_Par_6.SuspendLayout()
        Me.fr_Par_7.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOpen
        '
        Me.cmdOpen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpen.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdOpen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdOpen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpen.Image = CType(resources.GetObject("cmdOpen.Image"), System.Drawing.Image)
        Me.cmdOpen.Location = New System.Drawing.Point(6, 58)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(42, 42)
        Me.cmdOpen.TabIndex = 1
        Me.cmdOpen.TabStop = False
        Me.cmdOpen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdOpen, " open file ")
        Me.cmdOpen.UseVisualStyleBackColor = False
        Me.cmdOpen.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdSave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.Location = New System.Drawing.Point(6, 110)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(42, 42)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.TabStop = False
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdSave, " save file as ... ")
        Me.cmdSave.UseVisualStyleBackColor = False
        Me.cmdSave.Visible = False
        '
        'cmdDefault
        '
        Me.cmdDefault.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefault.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdDefault.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdDefault.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdDefault.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefault.Image = CType(resources.GetObject("cmdDefault.Image"), System.Drawing.Image)
        Me.cmdDefault.Location = New System.Drawing.Point(6, 6)
        Me.cmdDefault.Name = "cmdDefault"
        Me.cmdDefault.Size = New System.Drawing.Size(42, 42)
        Me.cmdDefault.TabIndex = 0
        Me.cmdDefault.TabStop = False
        Me.cmdDefault.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdDefault, " load default settings ")
        Me.cmdDefault.UseVisualStyleBackColor = False
        Me.cmdDefault.Visible = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.Location = New System.Drawing.Point(6, 6)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(42, 42)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.TabStop = False
        Me.cmdOK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdOK, " save settings and exit   ")
        Me.cmdOK.UseVisualStyleBackColor = False
        Me.cmdOK.Visible = False
        '
        'fr_Par_4
        '
        Me.fr_Par_4.BackColor = System.Drawing.SystemColors.Window
        Me.fr_Par_4.Controls.Add(Me.XPName)
        Me.fr_Par_4.Controls.Add(Me.XPUnit)
        Me.fr_Par_4.Controls.Add(Me.XPMax)
        Me.fr_Par_4.Controls.Add(Me.lb_10)
        Me.fr_Par_4.Controls.Add(Me.lb_11)
        Me.fr_Par_4.Controls.Add(Me.lb_12)
        Me.fr_Par_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_Par_4.Location = New System.Drawing.Point(240, 100)
        Me.fr_Par_4.Name = "fr_Par_4"
        Me.fr_Par_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Par_4.Size = New System.Drawing.Size(181, 106)
        Me.fr_Par_4.TabIndex = 2
        Me.fr_Par_4.TabStop = False
        Me.fr_Par_4.Text = " XPar "
        '
        'XPName
        '
        Me.XPName.AcceptsReturn = True
        Me.XPName.BackColor = System.Drawing.Color.White
        Me.XPName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.XPName.ForeColor = System.Drawing.Color.Black
        Me.XPName.Location = New System.Drawing.Point(84, 18)
        Me.XPName.MaxLength = 8
        Me.XPName.Name = "XPName"
        Me.XPName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.XPName.Size = New System.Drawing.Size(86, 20)
        Me.XPName.TabIndex = 0
        Me.XPName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XPUnit
        '
        Me.XPUnit.AcceptsReturn = True
        Me.XPUnit.BackColor = System.Drawing.Color.White
        Me.XPUnit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.XPUnit.ForeColor = System.Drawing.Color.Black
        Me.XPUnit.Location = New System.Drawing.Point(84, 46)
        Me.XPUnit.MaxLength = 8
        Me.XPUnit.Name = "XPUnit"
        Me.XPUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.XPUnit.Size = New System.Drawing.Size(86, 20)
        Me.XPUnit.TabIndex = 1
        Me.XPUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XPMax
        '
        Me.XPMax.AcceptsReturn = True
        Me.XPMax.BackColor = System.Drawing.Color.White
        Me.XPMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.XPMax.ForeColor = System.Drawing.Color.Black
        Me.XPMax.Location = New System.Drawing.Point(84, 74)
        Me.XPMax.MaxLength = 0
        Me.XPMax.Name = "XPMax"
        Me.XPMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.XPMax.Size = New System.Drawing.Size(86, 20)
        Me.XPMax.TabIndex = 3
        Me.XPMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lb_10
        '
        Me.lb_10.BackColor = System.Drawing.Color.Transparent
        Me.lb_10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_10.Location = New System.Drawing.Point(14, 46)
        Me.lb_10.Name = "lb_10"
        Me.lb_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_10.Size = New System.Drawing.Size(60, 20)
        Me.lb_10.TabIndex = 14
        Me.lb_10.Text = "unit"
        Me.lb_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_11
        '
        Me.lb_11.BackColor = System.Drawing.Color.Transparent
        Me.lb_11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_11.Location = New System.Drawing.Point(14, 74)
        Me.lb_11.Name = "lb_11"
        Me.lb_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_11.Size = New System.Drawing.Size(60, 20)
        Me.lb_11.TabIndex = 16
        Me.lb_11.Text = "maximum"
        Me.lb_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_12
        '
        Me.lb_12.BackColor = System.Drawing.Color.Transparent
        Me.lb_12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_12.Location = New System.Drawing.Point(14, 18)
        Me.lb_12.Name = "lb_12"
        Me.lb_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_12.Size = New System.Drawing.Size(60, 20)
        Me.lb_12.TabIndex = 17
        Me.lb_12.Text = "name"
        Me.lb_12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fr_Par_3
        '
        Me.fr_Par_3.BackColor = System.Drawing.SystemColors.Window
        Me.fr_Par_3.Controls.Add(Me.lbPic_2X)
        Me.fr_Par_3.Controls.Add(Me.lbPic_2Y)
        Me.fr_Par_3.Controls.Add(Me.cboPic_2X)
        Me.fr_Par_3.Controls.Add(Me.cboPic_2Y)
        Me.fr_Par_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_Par_3.Location = New System.Drawing.Point(240, 344)
        Me.fr_Par_3.Name = "fr_Par_3"
        Me.fr_Par_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Par_3.Size = New System.Drawing.Size(181, 79)
        Me.fr_Par_3.TabIndex = 6
        Me.fr_Par_3.TabStop = False
        Me.fr_Par_3.Text = " Graph 2 "
        '
        'lbPic_2X
        '
        Me.lbPic_2X.BackColor = System.Drawing.Color.Transparent
        Me.lbPic_2X.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPic_2X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbPic_2X.Location = New System.Drawing.Point(14, 46)
        Me.lbPic_2X.Name = "lbPic_2X"
        Me.lbPic_2X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPic_2X.Size = New System.Drawing.Size(60, 20)
        Me.lbPic_2X.TabIndex = 35
        Me.lbPic_2X.Text = "X"
        Me.lbPic_2X.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbPic_2Y
        '
        Me.lbPic_2Y.BackColor = System.Drawing.Color.Transparent
        Me.lbPic_2Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPic_2Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbPic_2Y.Location = New System.Drawing.Point(14, 18)
        Me.lbPic_2Y.Name = "lbPic_2Y"
        Me.lbPic_2Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPic_2Y.Size = New System.Drawing.Size(60, 20)
        Me.lbPic_2Y.TabIndex = 34
        Me.lbPic_2Y.Text = "Y"
        Me.lbPic_2Y.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPic_2X
        '
        Me.cboPic_2X.BackColor = System.Drawing.Color.White
        Me.cboPic_2X.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPic_2X.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPic_2X.ForeColor = System.Drawing.Color.Black
        Me.cboPic_2X.Location = New System.Drawing.Point(84, 46)
        Me.cboPic_2X.Name = "cboPic_2X"
        Me.cboPic_2X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPic_2X.Size = New System.Drawing.Size(86, 21)
        Me.cboPic_2X.TabIndex = 1
        '
        'cboPic_2Y
        '
        Me.cboPic_2Y.BackColor = System.Drawing.Color.White
        Me.cboPic_2Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPic_2Y.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPic_2Y.ForeColor = System.Drawing.Color.Black
        Me.cboPic_2Y.Location = New System.Drawing.Point(84, 18)
        Me.cboPic_2Y.Name = "cboPic_2Y"
        Me.cboPic_2Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPic_2Y.Size = New System.Drawing.Size(86, 21)
        Me.cboPic_2Y.TabIndex = 0
        '
        'fr_Par_2
        '
        Me.fr_Par_2.BackColor = System.Drawing.SystemColors.Window
        Me.fr_Par_2.Controls.Add(Me.lbPic_1X)
        Me.fr_Par_2.Controls.Add(Me.lbPic_1Y)
        Me.fr_Par_2.Controls.Add(Me.cboPic_1X)
        Me.fr_Par_2.Controls.Add(Me.cboPic_1Y)
        Me.fr_Par_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_Par_2.Location = New System.Drawing.Point(35, 344)
        Me.fr_Par_2.Name = "fr_Par_2"
        Me.fr_Par_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Par_2.Size = New System.Drawing.Size(181, 80)
        Me.fr_Par_2.TabIndex = 5
        Me.fr_Par_2.TabStop = False
        Me.fr_Par_2.Text = " Graph 1 "
        '
        'lbPic_1X
        '
        Me.lbPic_1X.BackColor = System.Drawing.Color.Transparent
        Me.lbPic_1X.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPic_1X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbPic_1X.Location = New System.Drawing.Point(14, 46)
        Me.lbPic_1X.Name = "lbPic_1X"
        Me.lbPic_1X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPic_1X.Size = New System.Drawing.Size(60, 20)
        Me.lbPic_1X.TabIndex = 35
        Me.lbPic_1X.Text = "X"
        Me.lbPic_1X.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbPic_1Y
        '
        Me.lbPic_1Y.BackColor = System.Drawing.Color.Transparent
        Me.lbPic_1Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPic_1Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbPic_1Y.Location = New System.Drawing.Point(14, 18)
        Me.lbPic_1Y.Name = "lbPic_1Y"
        Me.lbPic_1Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPic_1Y.Size = New System.Drawing.Size(60, 20)
        Me.lbPic_1Y.TabIndex = 34
        Me.lbPic_1Y.Text = "Y"
        Me.lbPic_1Y.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPic_1X
        '
        Me.cboPic_1X.BackColor = System.Drawing.Color.White
        Me.cboPic_1X.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPic_1X.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPic_1X.ForeColor = System.Drawing.Color.Black
        Me.cboPic_1X.Location = New System.Drawing.Point(84, 46)
        Me.cboPic_1X.Name = "cboPic_1X"
        Me.cboPic_1X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPic_1X.Size = New System.Drawing.Size(86, 21)
        Me.cboPic_1X.TabIndex = 1
        '
        'cboPic_1Y
        '
        Me.cboPic_1Y.BackColor = System.Drawing.Color.White
        Me.cboPic_1Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPic_1Y.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPic_1Y.ForeColor = System.Drawing.Color.Black
        Me.cboPic_1Y.Location = New System.Drawing.Point(84, 18)
        Me.cboPic_1Y.Name = "cboPic_1Y"
        Me.cboPic_1Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPic_1Y.Size = New System.Drawing.Size(86, 21)
        Me.cboPic_1Y.TabIndex = 0
        '
        'fr_Par_1
        '
        Me.fr_Par_1.BackColor = System.Drawing.SystemColors.Window
        Me.fr_Par_1.Controls.Add(Me.CboChem)
        Me.fr_Par_1.Controls.Add(Me.CboCond)
        Me.fr_Par_1.Controls.Add(Me.CboWire)
        Me.fr_Par_1.Controls.Add(Me.IE_Perm)
        Me.fr_Par_1.Controls.Add(Me.IE_none)
        Me.fr_Par_1.Controls.Add(Me.cboSource)
        Me.fr_Par_1.Controls.Add(Me.cbotv)
        Me.fr_Par_1.Controls.Add(Me.lb_1)
        Me.fr_Par_1.Controls.Add(Me.lb_6)
        Me.fr_Par_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_Par_1.Location = New System.Drawing.Point(35, 220)
        Me.fr_Par_1.Name = "fr_Par_1"
        Me.fr_Par_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Par_1.Size = New System.Drawing.Size(181, 110)
        Me.fr_Par_1.TabIndex = 3
        Me.fr_Par_1.TabStop = False
        Me.fr_Par_1.Text = " Ignition source "
        '
        'cboSource
        '
        Me.cboSource.BackColor = System.Drawing.Color.White
        Me.cboSource.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSource.ForeColor = System.Drawing.Color.Black
        Me.cboSource.Location = New System.Drawing.Point(12, 22)
        Me.cboSource.Name = "cboSource"
        Me.cboSource.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSource.Size = New System.Drawing.Size(158, 21)
        Me.cboSource.TabIndex = 0
        '
        'cbotv
        '
        Me.cbotv.BackColor = System.Drawing.Color.White
        Me.cbotv.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbotv.ForeColor = System.Drawing.Color.Black
        Me.cbotv.Location = New System.Drawing.Point(84, 78)
        Me.cbotv.Name = "cbotv"
        Me.cbotv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbotv.Size = New System.Drawing.Size(86, 21)
        Me.cbotv.TabIndex = 2
        '
        'lb_1
        '
        Me.lb_1.BackColor = System.Drawing.Color.Transparent
        Me.lb_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_1.Location = New System.Drawing.Point(14, 78)
        Me.lb_1.Name = "lb_1"
        Me.lb_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_1.Size = New System.Drawing.Size(60, 20)
        Me.lb_1.TabIndex = 34
        Me.lb_1.Text = "tv  [ms]"
        Me.lb_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_6
        '
        Me.lb_6.BackColor = System.Drawing.Color.Transparent
        Me.lb_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_6.Location = New System.Drawing.Point(14, 50)
        Me.lb_6.Name = "lb_6"
        Me.lb_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_6.Size = New System.Drawing.Size(60, 20)
        Me.lb_6.TabIndex = 33
        Me.lb_6.Text = "IE  [J]"
        Me.lb_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fr_Par_0
        '
        Me.fr_Par_0.BackColor = System.Drawing.SystemColors.Window
        Me.fr_Par_0.Controls.Add(Me.Inertgas)
        Me.fr_Par_0.Controls.Add(Me.lb_inert)
        Me.fr_Par_0.Controls.Add(Me.cbogm3)
        Me.fr_Par_0.Controls.Add(Me.cboUnit)
        Me.fr_Par_0.Controls.Add(Me.cboVol)
        Me.fr_Par_0.Controls.Add(Me.lb_2)
        Me.fr_Par_0.Controls.Add(Me.lb_7)
        Me.fr_Par_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_Par_0.Location = New System.Drawing.Point(35, 100)
        Me.fr_Par_0.Name = "fr_Par_0"
        Me.fr_Par_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Par_0.Size = New System.Drawing.Size(181, 106)
        Me.fr_Par_0.TabIndex = 1
        Me.fr_Par_0.TabStop = False
        Me.fr_Par_0.Text = " Fuel "
        '
        'Inertgas
        '
        Me.Inertgas.AcceptsReturn = True
        Me.Inertgas.BackColor = System.Drawing.Color.White
        Me.Inertgas.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Inertgas.ForeColor = System.Drawing.Color.Black
        Me.Inertgas.Location = New System.Drawing.Point(84, 74)
        Me.Inertgas.MaxLength = 16
        Me.Inertgas.Name = "Inertgas"
        Me.Inertgas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Inertgas.Size = New System.Drawing.Size(86, 20)
        Me.Inertgas.TabIndex = 4
        Me.Inertgas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lb_inert
        '
        Me.lb_inert.BackColor = System.Drawing.Color.Transparent
        Me.lb_inert.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_inert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_inert.Location = New System.Drawing.Point(14, 74)
        Me.lb_inert.Name = "lb_inert"
        Me.lb_inert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_inert.Size = New System.Drawing.Size(60, 20)
        Me.lb_inert.TabIndex = 36
        Me.lb_inert.Text = "inertgas"
        Me.lb_inert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbogm3
        '
        Me.cbogm3.BackColor = System.Drawing.Color.White
        Me.cbogm3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbogm3.ForeColor = System.Drawing.Color.Black
        Me.cbogm3.Location = New System.Drawing.Point(84, 18)
        Me.cbogm3.Name = "cbogm3"
        Me.cbogm3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbogm3.Size = New System.Drawing.Size(86, 21)
        Me.cbogm3.TabIndex = 1
        '
        'cboUnit
        '
        Me.cboUnit.BackColor = System.Drawing.Color.White
        Me.cboUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit.ForeColor = System.Drawing.Color.Black
        Me.cboUnit.Location = New System.Drawing.Point(84, 46)
        Me.cboUnit.Name = "cboUnit"
        Me.cboUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit.Size = New System.Drawing.Size(86, 21)
        Me.cboUnit.TabIndex = 3
        '
        'cboVol
        '
        Me.cboVol.BackColor = System.Drawing.SystemColors.Window
        Me.cboVol.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboVol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboVol.Location = New System.Drawing.Point(84, 18)
        Me.cboVol.Name = "cboVol"
        Me.cboVol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboVol.Size = New System.Drawing.Size(86, 21)
        Me.cboVol.TabIndex = 2
        '
        'lb_2
        '
        Me.lb_2.BackColor = System.Drawing.Color.Transparent
        Me.lb_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_2.Location = New System.Drawing.Point(14, 18)
        Me.lb_2.Name = "lb_2"
        Me.lb_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_2.Size = New System.Drawing.Size(60, 20)
        Me.lb_2.TabIndex = 32
        Me.lb_2.Text = "conc."
        Me.lb_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_7
        '
        Me.lb_7.BackColor = System.Drawing.Color.Transparent
        Me.lb_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_7.Location = New System.Drawing.Point(14, 46)
        Me.lb_7.Name = "lb_7"
        Me.lb_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_7.Size = New System.Drawing.Size(60, 20)
        Me.lb_7.TabIndex = 31
        Me.lb_7.Text = "unit"
        Me.lb_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fr_Set
        '
        Me.fr_Set.BackColor = System.Drawing.SystemColors.Window
        Me.fr_Set.Controls.Add(Me.cboProc)
        Me.fr_Set.Controls.Add(Me.LblFNo)
        Me.fr_Set.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_Set.Location = New System.Drawing.Point(35, 37)
        Me.fr_Set.Name = "fr_Set"
        Me.fr_Set.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Set.Size = New System.Drawing.Size(386, 49)
        Me.fr_Set.TabIndex = 0
        Me.fr_Set.TabStop = False
        Me.fr_Set.Text = " Procedure "
        '
        'cboProc
        '
        Me.cboProc.BackColor = System.Drawing.Color.White
        Me.cboProc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboProc.ForeColor = System.Drawing.Color.Black
        Me.cboProc.IntegralHeight = False
        Me.cboProc.ItemHeight = 13
        Me.cboProc.Location = New System.Drawing.Point(84, 18)
        Me.cboProc.MaxDropDownItems = 10
        Me.cboProc.MaxLength = 32
        Me.cboProc.Name = "cboProc"
        Me.cboProc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboProc.Size = New System.Drawing.Size(291, 21)
        Me.cboProc.TabIndex = 0
        '
        'LblFNo
        '
        Me.LblFNo.BackColor = System.Drawing.Color.Transparent
        Me.LblFNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblFNo.Location = New System.Drawing.Point(14, 18)
        Me.LblFNo.Name = "LblFNo"
        Me.LblFNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFNo.Size = New System.Drawing.Size(60, 20)
        Me.LblFNo.TabIndex = 26
        Me.LblFNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFile, Me.MnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(510, 24)
        Me.MainMenu1.TabIndex = 10
        '
        'MnuFile
        '
        Me.MnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuDefault, Me.MnuOpen, Me.MnuSave, Me.MnuSep1, Me.MnuImport})
        Me.MnuFile.Name = "MnuFile"
        Me.MnuFile.Size = New System.Drawing.Size(43, 20)
        Me.MnuFile.Text = "File  "
        '
        'MnuDefault
        '
        Me.MnuDefault.Name = "MnuDefault"
        Me.MnuDefault.Size = New System.Drawing.Size(124, 22)
        Me.MnuDefault.Text = "Default"
        '
        'MnuOpen
        '
        Me.MnuOpen.Name = "MnuOpen"
        Me.MnuOpen.Size = New System.Drawing.Size(124, 22)
        Me.MnuOpen.Text = "Open"
        '
        'MnuSave
        '
        Me.MnuSave.Name = "MnuSave"
        Me.MnuSave.Size = New System.Drawing.Size(124, 22)
        Me.MnuSave.Text = "Save as ..."
        '
        'MnuSep1
        '
        Me.MnuSep1.Name = "MnuSep1"
        Me.MnuSep1.Size = New System.Drawing.Size(121, 6)
        '
        'MnuImport
        '
        Me.MnuImport.Name = "MnuImport"
        Me.MnuImport.Size = New System.Drawing.Size(124, 22)
        Me.MnuImport.Text = "Import"
        '
        'MnuHelp
        '
        Me.MnuHelp.Name = "MnuHelp"
        Me.MnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.MnuHelp.Text = "Help"
        '
        'sbProc
        '
        Me.sbProc.AutoSize = False
        Me.sbProc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbProc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbp_Filename, Me.sbp_User, Me.sbp_Date, Me.sbp_Note, Me.sbp_Vessel})
        Me.sbProc.Location = New System.Drawing.Point(0, 603)
        Me.sbProc.Name = "sbProc"
        Me.sbProc.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.sbProc.ShowItemToolTips = True
        Me.sbProc.Size = New System.Drawing.Size(510, 25)
        Me.sbProc.SizingGrip = False
        Me.sbProc.TabIndex = 11
        '
        'sbp_Filename
        '
        Me.sbp_Filename.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sbp_Filename.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sbp_Filename.Name = "sbp_Filename"
        Me.sbp_Filename.Size = New System.Drawing.Size(38, 20)
        Me.sbp_Filename.Text = "         "
        Me.sbp_Filename.ToolTipText = " filename "
        '
        'sbp_User
        '
        Me.sbp_User.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sbp_User.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sbp_User.Name = "sbp_User"
        Me.sbp_User.Size = New System.Drawing.Size(38, 20)
        Me.sbp_User.Text = "         "
        Me.sbp_User.ToolTipText = " modified by ... "
        '
        'sbp_Date
        '
        Me.sbp_Date.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sbp_Date.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sbp_Date.Name = "sbp_Date"
        Me.sbp_Date.Size = New System.Drawing.Size(38, 20)
        Me.sbp_Date.Text = "         "
        Me.sbp_Date.ToolTipText = " date of last modification "
        '
        'sbp_Note
        '
        Me.sbp_Note.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sbp_Note.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sbp_Note.Name = "sbp_Note"
        Me.sbp_Note.Size = New System.Drawing.Size(347, 20)
        Me.sbp_Note.Spring = True
        '
        'sbp_Vessel
        '
        Me.sbp_Vessel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sbp_Vessel.Name = "sbp_Vessel"
        Me.sbp_Vessel.Size = New System.Drawing.Size(34, 20)
        Me.sbp_Vessel.Text = "         "
        Me.sbp_Vessel.ToolTipText = " type of vessel "
        '
        'pnlCmd
        '
        Me.pnlCmd.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.pnlCmd.Controls.Add(Me.cmdOK)
        Me.pnlCmd.Controls.Add(Me.cmdOpen)
        Me.pnlCmd.Controls.Add(Me.cmdSave)
        Me.pnlCmd.Controls.Add(Me.cmdDefault)
        Me.pnlCmd.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlCmd.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCmd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCmd.Location = New System.Drawing.Point(456, 24)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlCmd.Size = New System.Drawing.Size(54, 579)
        Me.pnlCmd.TabIndex = 9
        '
        'fr_Par_5
        '
        Me.fr_Par_5.BackColor = System.Drawing.SystemColors.Window
        Me.fr_Par_5.Controls.Add(Me.lb_NI)
        Me.fr_Par_5.Controls.Add(Me.lbPm)
        Me.fr_Par_5.Controls.Add(Me.cboNI_Pex)
        Me.fr_Par_5.Controls.Add(Me.lbPex)
        Me.fr_Par_5.Controls.Add(Me.cboNI_Pm)
        Me.fr_Par_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_Par_5.Location = New System.Drawing.Point(240, 220)
        Me.fr_Par_5.Name = "fr_Par_5"
        Me.fr_Par_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Par_5.Size = New System.Drawing.Size(181, 110)
        Me.fr_Par_5.TabIndex = 4
        Me.fr_Par_5.TabStop = False
        Me.fr_Par_5.Text = " Criterion "
        '
        'lb_NI
        '
        Me.lb_NI.BackColor = System.Drawing.Color.Transparent
        Me.lb_NI.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_NI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_NI.Location = New System.Drawing.Point(14, 22)
        Me.lb_NI.Name = "lb_NI"
        Me.lb_NI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_NI.Size = New System.Drawing.Size(158, 20)
        Me.lb_NI.TabIndex = 43
        Me.lb_NI.Text = "no ignition  (no explosion):"
        Me.lb_NI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbPm
        '
        Me.lbPm.BackColor = System.Drawing.Color.Transparent
        Me.lbPm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbPm.Location = New System.Drawing.Point(4, 78)
        Me.lbPm.Name = "lbPm"
        Me.lbPm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPm.Size = New System.Drawing.Size(70, 20)
        Me.lbPm.TabIndex = 42
        Me.lbPm.Text = "Pm [bar]  <"
        Me.lbPm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboNI_Pex
        '
        Me.cboNI_Pex.BackColor = System.Drawing.Color.White
        Me.cboNI_Pex.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNI_Pex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNI_Pex.ForeColor = System.Drawing.Color.Black
        Me.cboNI_Pex.Location = New System.Drawing.Point(84, 50)
        Me.cboNI_Pex.Name = "cboNI_Pex"
        Me.cboNI_Pex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNI_Pex.Size = New System.Drawing.Size(86, 21)
        Me.cboNI_Pex.TabIndex = 0
        '
        'lbPex
        '
        Me.lbPex.BackColor = System.Drawing.Color.Transparent
        Me.lbPex.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbPex.Location = New System.Drawing.Point(4, 50)
        Me.lbPex.Name = "lbPex"
        Me.lbPex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPex.Size = New System.Drawing.Size(70, 20)
        Me.lbPex.TabIndex = 40
        Me.lbPex.Text = "Pex [bar]  <"
        Me.lbPex.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboNI_Pm
        '
        Me.cboNI_Pm.BackColor = System.Drawing.Color.White
        Me.cboNI_Pm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNI_Pm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNI_Pm.ForeColor = System.Drawing.Color.Black
        Me.cboNI_Pm.Location = New System.Drawing.Point(84, 78)
        Me.cboNI_Pm.Name = "cboNI_Pm"
        Me.cboNI_Pm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNI_Pm.Size = New System.Drawing.Size(86, 21)
        Me.cboNI_Pm.TabIndex = 1
        '
        'fr_Par_6
        '
        Me.fr_Par_6.BackColor = System.Drawing.SystemColors.Window
        Me.fr_Par_6.Controls.Add(Me.chk_t1min)
        Me.fr_Par_6.Controls.Add(Me.chk_LOC)
        Me.fr_Par_6.Controls.Add(Me.chk_LEL)
        Me.fr_Par_6.Controls.Add(Me.chk_Kmax)
        Me.fr_Par_6.Controls.Add(Me.chk_dPdt)
        Me.fr_Par_6.Controls.Add(Me.chk_Pmax)
        Me.fr_Par_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_Par_6.Location = New System.Drawing.Point(35, 438)
        Me.fr_Par_6.Name = "fr_Par_6"
        Me.fr_Par_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Par_6.Size = New System.Drawing.Size(181, 140)
        Me.fr_Par_6.TabIndex = 7
        Me.fr_Par_6.TabStop = False
        Me.fr_Par_6.Text = " Calculate "
        '
        'chk_t1min
        '
        Me.chk_t1min.BackColor = System.Drawing.Color.Transparent
        Me.chk_t1min.Location = New System.Drawing.Point(12, 106)
        Me.chk_t1min.Name = "chk_t1min"
        Me.chk_t1min.Size = New System.Drawing.Size(70, 20)
        Me.chk_t1min.TabIndex = 5
        Me.chk_t1min.Text = " t1 min"
        Me.chk_t1min.UseVisualStyleBackColor = False
        '
        'chk_LOC
        '
        Me.chk_LOC.BackColor = System.Drawing.Color.Transparent
        Me.chk_LOC.Location = New System.Drawing.Point(100, 50)
        Me.chk_LOC.Name = "chk_LOC"
        Me.chk_LOC.Size = New System.Drawing.Size(70, 20)
        Me.chk_LOC.TabIndex = 4
        Me.chk_LOC.Text = " LOC"
        Me.chk_LOC.UseVisualStyleBackColor = False
        '
        'chk_LEL
        '
        Me.chk_LEL.BackColor = System.Drawing.Color.Transparent
        Me.chk_LEL.Location = New System.Drawing.Point(100, 22)
        Me.chk_LEL.Name = "chk_LEL"
        Me.chk_LEL.Size = New System.Drawing.Size(70, 20)
        Me.chk_LEL.TabIndex = 3
        Me.chk_LEL.Text = " LEL"
        Me.chk_LEL.UseVisualStyleBackColor = False
        '
        'chk_Kmax
        '
        Me.chk_Kmax.BackColor = System.Drawing.Color.Transparent
        Me.chk_Kmax.Location = New System.Drawing.Point(12, 78)
        Me.chk_Kmax.Name = "chk_Kmax"
        Me.chk_Kmax.Size = New System.Drawing.Size(70, 20)
        Me.chk_Kmax.TabIndex = 2
        Me.chk_Kmax.Text = " Kmax"
        Me.chk_Kmax.UseVisualStyleBackColor = False
        '
        'chk_dPdt
        '
        Me.chk_dPdt.BackColor = System.Drawing.Color.Transparent
        Me.chk_dPdt.Location = New System.Drawing.Point(12, 50)
        Me.chk_dPdt.Name = "chk_dPdt"
        Me.chk_dPdt.Size = New System.Drawing.Size(70, 20)
        Me.chk_dPdt.TabIndex = 1
        Me.chk_dPdt.Text = " dP/dt"
        Me.chk_dPdt.UseVisualStyleBackColor = False
        '
        'chk_Pmax
        '
        Me.chk_Pmax.BackColor = System.Drawing.Color.Transparent
        Me.chk_Pmax.Location = New System.Drawing.Point(12, 22)
        Me.chk_Pmax.Name = "chk_Pmax"
        Me.chk_Pmax.Size = New System.Drawing.Size(70, 20)
        Me.chk_Pmax.TabIndex = 0
        Me.chk_Pmax.Text = " Pmax"
        Me.chk_Pmax.UseVisualStyleBackColor = False
        '
        'fr_Par_7
        '
        Me.fr_Par_7.BackColor = System.Drawing.SystemColors.Window
        Me.fr_Par_7.Controls.Add(Me.lb_interpol)
        Me.fr_Par_7.Controls.Add(Me.cboInterpol)
        Me.fr_Par_7.Controls.Add(Me.lb_color_maximum)
        Me.fr_Par_7.Controls.Add(Me.lb_color_mean)
        Me.fr_Par_7.Controls.Add(Me.lb_color_tests)
        Me.fr_Par_7.Controls.Add(Me.lb_tests)
        Me.fr_Par_7.Controls.Add(Me.lb_mean)
        Me.fr_Par_7.Controls.Add(Me.lb_maximum)
        Me.fr_Par_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_Par_7.Location = New System.Drawing.Point(240, 438)
        Me.fr_Par_7.Name = "fr_Par_7"
        Me.fr_Par_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Par_7.Size = New System.Drawing.Size(181, 140)
        Me.fr_Par_7.TabIndex = 8
        Me.fr_Par_7.TabStop = False
        Me.fr_Par_7.Text = " Graph 1, 2  "
        '
        'lb_interpol
        '
        Me.lb_interpol.BackColor = System.Drawing.Color.Transparent
        Me.lb_interpol.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_interpol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_interpol.Location = New System.Drawing.Point(4, 106)
        Me.lb_interpol.Name = "lb_interpol"
        Me.lb_interpol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_interpol.Size = New System.Drawing.Size(70, 20)
        Me.lb_interpol.TabIndex = 44
        Me.lb_interpol.Text = "interpolate"
        Me.lb_interpol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboInterpol
        '
        Me.cboInterpol.BackColor = System.Drawing.Color.White
        Me.cboInterpol.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboInterpol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterpol.ForeColor = System.Drawing.Color.Black
        Me.cboInterpol.Location = New System.Drawing.Point(84, 106)
        Me.cboInterpol.Name = "cboInterpol"
        Me.cboInterpol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboInterpol.Size = New System.Drawing.Size(86, 21)
        Me.cboInterpol.TabIndex = 3
        '
        'lb_color_maximum
        '
        Me.lb_color_maximum.BackColor = System.Drawing.Color.White
        Me.lb_color_maximum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lb_color_maximum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_color_maximum.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_color_maximum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_color_maximum.Location = New System.Drawing.Point(84, 78)
        Me.lb_color_maximum.Name = "lb_color_maximum"
        Me.lb_color_maximum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_color_maximum.Size = New System.Drawing.Size(86, 20)
        Me.lb_color_maximum.TabIndex = 2
        Me.lb_color_maximum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_color_mean
        '
        Me.lb_color_mean.BackColor = System.Drawing.Color.White
        Me.lb_color_mean.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lb_color_mean.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_color_mean.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_color_mean.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_color_mean.Location = New System.Drawing.Point(84, 50)
        Me.lb_color_mean.Name = "lb_color_mean"
        Me.lb_color_mean.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_color_mean.Size = New System.Drawing.Size(86, 20)
        Me.lb_color_mean.TabIndex = 1
        Me.lb_color_mean.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_color_tests
        '
        Me.lb_color_tests.BackColor = System.Drawing.Color.White
        Me.lb_color_tests.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lb_color_tests.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_color_tests.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_color_tests.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_color_tests.Location = New System.Drawing.Point(84, 22)
        Me.lb_color_tests.Name = "lb_color_tests"
        Me.lb_color_tests.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_color_tests.Size = New System.Drawing.Size(86, 20)
        Me.lb_color_tests.TabIndex = 0
        Me.lb_color_tests.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_tests
        '
        Me.lb_tests.BackColor = System.Drawing.Color.Transparent
        Me.lb_tests.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_tests.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_tests.Location = New System.Drawing.Point(14, 22)
        Me.lb_tests.Name = "lb_tests"
        Me.lb_tests.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_tests.Size = New System.Drawing.Size(60, 20)
        Me.lb_tests.TabIndex = 22
        Me.lb_tests.Text = "tests"
        Me.lb_tests.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_mean
        '
        Me.lb_mean.BackColor = System.Drawing.Color.Transparent
        Me.lb_mean.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_mean.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_mean.Location = New System.Drawing.Point(14, 50)
        Me.lb_mean.Name = "lb_mean"
        Me.lb_mean.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_mean.Size = New System.Drawing.Size(60, 20)
        Me.lb_mean.TabIndex = 20
        Me.lb_mean.Text = "mean"
        Me.lb_mean.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_maximum
        '
        Me.lb_maximum.BackColor = System.Drawing.Color.Transparent
        Me.lb_maximum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_maximum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_maximum.Location = New System.Drawing.Point(14, 78)
        Me.lb_maximum.Name = "lb_maximum"
        Me.lb_maximum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_maximum.Size = New System.Drawing.Size(60, 20)
        Me.lb_maximum.TabIndex = 18
        Me.lb_maximum.Text = "maximum"
        Me.lb_maximum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CboChem
        '
        Me.CboChem.BackColor = System.Drawing.Color.White
        Me.CboChem.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboChem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboChem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboChem.ForeColor = System.Drawing.Color.Black
        Me.CboChem.Location = New System.Drawing.Point(84, 50)
        Me.CboChem.Name = "CboChem"
        Me.CboChem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboChem.Size = New System.Drawing.Size(86, 21)
        Me.CboChem.TabIndex = 227
        Me.CboChem.Visible = False
        '
        'CboCond
        '
        Me.CboCond.BackColor = System.Drawing.Color.White
        Me.CboCond.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboCond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCond.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboCond.ForeColor = System.Drawing.Color.Black
        Me.CboCond.Location = New System.Drawing.Point(84, 50)
        Me.CboCond.Name = "CboCond"
        Me.CboCond.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboCond.Size = New System.Drawing.Size(86, 21)
        Me.CboCond.TabIndex = 229
        Me.CboCond.Visible = False
        '
        'CboWire
        '
        Me.CboWire.BackColor = System.Drawing.Color.White
        Me.CboWire.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboWire.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboWire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboWire.ForeColor = System.Drawing.Color.Black
        Me.CboWire.Location = New System.Drawing.Point(84, 50)
        Me.CboWire.Name = "CboWire"
        Me.CboWire.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboWire.Size = New System.Drawing.Size(86, 21)
        Me.CboWire.TabIndex = 228
        Me.CboWire.Visible = False
        '
        'IE_Perm
        '
        Me.IE_Perm.AutoEllipsis = True
        Me.IE_Perm.BackColor = System.Drawing.Color.Gainsboro
        Me.IE_Perm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IE_Perm.Cursor = System.Windows.Forms.Cursors.Default
        Me.IE_Perm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IE_Perm.ForeColor = System.Drawing.Color.Black
        Me.IE_Perm.Location = New System.Drawing.Point(84, 50)
        Me.IE_Perm.Name = "IE_Perm"
        Me.IE_Perm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IE_Perm.Size = New System.Drawing.Size(86, 21)
        Me.IE_Perm.TabIndex = 230
        Me.IE_Perm.Text = "10"
        Me.IE_Perm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.IE_Perm.Visible = False
        '
        'IE_none
        '
        Me.IE_none.AutoEllipsis = True
        Me.IE_none.BackColor = System.Drawing.Color.Gainsboro
        Me.IE_none.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IE_none.Cursor = System.Windows.Forms.Cursors.Default
        Me.IE_none.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IE_none.ForeColor = System.Drawing.Color.Black
        Me.IE_none.Location = New System.Drawing.Point(84, 50)
        Me.IE_none.Name = "IE_none"
        Me.IE_none.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IE_none.Size = New System.Drawing.Size(86, 21)
        Me.IE_none.TabIndex = 231
        Me.IE_none.Text = "0"
        Me.IE_none.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.IE_none.Visible = False
        '
        'K_PROC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(510, 628)
        Me.Controls.Add(Me.fr_Par_7)
        Me.Controls.Add(Me.fr_Par_6)
        Me.Controls.Add(Me.fr_Par_5)
        Me.Controls.Add(Me.pnlCmd)
        Me.Controls.Add(Me.sbProc)
        Me.Controls.Add(Me.fr_Par_4)
        Me.Controls.Add(Me.fr_Par_3)
        Me.Controls.Add(Me.fr_Par_2)
        Me.Controls.Add(Me.fr_Par_1)
        Me.Controls.Add(Me.fr_Par_0)
        Me.Controls.Add(Me.fr_Set)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(9, 125)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "K_PROC"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Procedures"
        Me.fr_Par_4.ResumeLayout(False)
        Me.fr_Par_4.PerformLayout()
        Me.fr_Par_3.ResumeLayout(False)
        Me.fr_Par_2.ResumeLayout(False)
        Me.fr_Par_1.ResumeLayout(False)
        Me.fr_Par_0.ResumeLayout(False)
        Me.fr_Par_0.PerformLayout()
        Me.fr_Set.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.sbProc.ResumeLayout(False)
        Me.sbProc.PerformLayout()
        Me.pnlCmd.ResumeLayout(False)
        Me.fr_Par_5.ResumeLayout(False)
        Me.fr_Par_6.ResumeLayout(False)
        Me.fr_Par_7.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sbProc As System.Windows.Forms.StatusStrip
    Friend WithEvents sbp_Note As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbp_Filename As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents pnlCmd As System.Windows.Forms.Panel
    Public WithEvents lbPic_2X As System.Windows.Forms.Label
    Public WithEvents lbPic_2Y As System.Windows.Forms.Label
    Public WithEvents lbPic_1X As System.Windows.Forms.Label
    Public WithEvents lbPic_1Y As System.Windows.Forms.Label
    Public WithEvents fr_Par_5 As System.Windows.Forms.GroupBox
    Public WithEvents lbPm As System.Windows.Forms.Label
    Public WithEvents cboNI_Pex As System.Windows.Forms.ComboBox
    Public WithEvents lbPex As System.Windows.Forms.Label
    Public WithEvents cboNI_Pm As System.Windows.Forms.ComboBox
    Public WithEvents cboSource As System.Windows.Forms.ComboBox
    Public WithEvents lb_NI As System.Windows.Forms.Label
    Public WithEvents Inertgas As System.Windows.Forms.TextBox
    Public WithEvents lb_inert As System.Windows.Forms.Label
    Public WithEvents cmdOpen As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdDefault As System.Windows.Forms.Button
    Friend WithEvents MnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuImport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fr_Par_6 As System.Windows.Forms.GroupBox
    Public WithEvents fr_Par_7 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Pmax As System.Windows.Forms.CheckBox
    Friend WithEvents chk_LOC As System.Windows.Forms.CheckBox
    Friend WithEvents chk_LEL As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kmax As System.Windows.Forms.CheckBox
    Friend WithEvents chk_dPdt As System.Windows.Forms.CheckBox
    Public WithEvents lb_tests As System.Windows.Forms.Label
    Public WithEvents lb_mean As System.Windows.Forms.Label
    Public WithEvents lb_maximum As System.Windows.Forms.Label
    Public WithEvents lb_color_tests As System.Windows.Forms.Label
    Public WithEvents lb_color_maximum As System.Windows.Forms.Label
    Public WithEvents lb_color_mean As System.Windows.Forms.Label
    Public WithEvents lb_interpol As System.Windows.Forms.Label
    Public WithEvents cboInterpol As System.Windows.Forms.ComboBox
    Friend WithEvents sbp_User As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbp_Date As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbp_Vessel As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents chk_t1min As System.Windows.Forms.CheckBox
    Public WithEvents CboChem As System.Windows.Forms.ComboBox
    Public WithEvents CboCond As System.Windows.Forms.ComboBox
    Public WithEvents CboWire As System.Windows.Forms.ComboBox
    Public WithEvents IE_Perm As System.Windows.Forms.Label
    Public WithEvents IE_none As System.Windows.Forms.Label
#End Region
End Class
