Partial Friend Class K_MAIN
    Inherits System.Windows.Forms.Form
#Region "Windows-Form-Designer"

	<System.Diagnostics.DebuggerStepThrough()> _
	 Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K_MAIN))
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdOpen = New System.Windows.Forms.Button()
		Me.cmdNew = New System.Windows.Forms.Button()
		Me.cmdPrint = New System.Windows.Forms.Button()
		Me.cmdNext = New System.Windows.Forms.Button()
		Me.ComIcon = New System.Windows.Forms.PictureBox()
		Me.cmdOver = New System.Windows.Forms.Button()
		Me.cmdPart = New System.Windows.Forms.Button()
		Me.cmdNextCurve = New System.Windows.Forms.Button()
		Me.cmdPreviousCurve = New System.Windows.Forms.Button()
		Me.cmdEval_2 = New System.Windows.Forms.Button()
		Me.cmdEval_B = New System.Windows.Forms.Button()
		Me.cmdEval_M = New System.Windows.Forms.Button()
		Me.cmdEval_1 = New System.Windows.Forms.Button()
		Me.cmdOpenProduct = New System.Windows.Forms.Button()
		Me.CmdSave = New System.Windows.Forms.Button()
		Me.CmdExport = New System.Windows.Forms.Button()
		Me.Timer_Main = New System.Windows.Forms.Timer(Me.components)
		Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.MnuFile = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuNew = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuOpenProduct = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuOpen = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuSave = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuSep10 = New System.Windows.Forms.ToolStripSeparator()
		Me.MnuShowReport = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuMaskSelect = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuSep11 = New System.Windows.Forms.ToolStripSeparator()
		Me.MnuExport = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuSep12 = New System.Windows.Forms.ToolStripSeparator()
		Me.MnuExit2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuProcedures = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuProcedures_current = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuProcedures_new = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuTools = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuQuiescent = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuPP_1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuPP_2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuTurbulent = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuPP_3 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuPP_4 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuPP_5 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuSep2 = New System.Windows.Forms.ToolStripSeparator()
		Me.MnuCom = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuIO = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuSep3 = New System.Windows.Forms.ToolStripSeparator()
		Me.MnuCalculate = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuSystem = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuPressure = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuSep6 = New System.Windows.Forms.ToolStripSeparator()
		Me.MnuTeltefen = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuVariables = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuHelp_E_Manual = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuHelp_E_Annex = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuSep8 = New System.Windows.Forms.ToolStripSeparator()
		Me.MnuHelp_D_Manual = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuHelp_D_Annex = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuSep9 = New System.Windows.Forms.ToolStripSeparator()
		Me.MnuUpdate = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuAbout = New System.Windows.Forms.ToolStripMenuItem()
		Me.sbUser = New System.Windows.Forms.StatusStrip()
		Me.sbp_User = New System.Windows.Forms.ToolStripStatusLabel()
		Me.sbp_Level = New System.Windows.Forms.ToolStripStatusLabel()
		Me.sbp_Comm = New System.Windows.Forms.ToolStripStatusLabel()
		Me.sbp_Product = New System.Windows.Forms.ToolStripStatusLabel()
		Me.sbp_Filename = New System.Windows.Forms.ToolStripStatusLabel()
		Me.SerialPort = New System.IO.Ports.SerialPort(Me.components)
		Me.TabMain = New System.Windows.Forms.TabControl()
		Me.TabInfo = New System.Windows.Forms.TabPage()
		Me.fr_Tested = New System.Windows.Forms.GroupBox()
		Me.pnlSite = New System.Windows.Forms.Panel()
		Me.txtSite = New System.Windows.Forms.TextBox()
		Me.pnlPlant = New System.Windows.Forms.Panel()
		Me.txtPlant = New System.Windows.Forms.TextBox()
		Me.pic_locked = New System.Windows.Forms.PictureBox()
		Me.pic_unlocked = New System.Windows.Forms.PictureBox()
		Me.lbFile = New System.Windows.Forms.Label()
		Me.lbStatus = New System.Windows.Forms.Label()
		Me.lb_status = New System.Windows.Forms.Label()
		Me.lb_filename = New System.Windows.Forms.Label()
		Me.lb_created = New System.Windows.Forms.Label()
		Me.lbDate = New System.Windows.Forms.Label()
		Me.lb_tested = New System.Windows.Forms.Label()
		Me.fr_Info = New System.Windows.Forms.GroupBox()
		Me.pnlComment = New System.Windows.Forms.Panel()
		Me.ProdText_comment = New System.Windows.Forms.TextBox()
		Me.pnlProd_5 = New System.Windows.Forms.Panel()
		Me.ProdText_5 = New System.Windows.Forms.TextBox()
		Me.ProdLabel_10 = New System.Windows.Forms.Label()
		Me.ProdLabel_5 = New System.Windows.Forms.Label()
		Me.pnlProd_4 = New System.Windows.Forms.Panel()
		Me.ProdText_4 = New System.Windows.Forms.TextBox()
		Me.ProdLabel_4 = New System.Windows.Forms.Label()
		Me.pnlProd_3 = New System.Windows.Forms.Panel()
		Me.ProdText_3 = New System.Windows.Forms.TextBox()
		Me.ProdLabel_3 = New System.Windows.Forms.Label()
		Me.pnlProd_2 = New System.Windows.Forms.Panel()
		Me.ProdText_2 = New System.Windows.Forms.TextBox()
		Me.ProdLabel_2 = New System.Windows.Forms.Label()
		Me.pnlProd_1 = New System.Windows.Forms.Panel()
		Me.ProdText_1 = New System.Windows.Forms.TextBox()
		Me.ProdLabel_1 = New System.Windows.Forms.Label()
		Me.fr_Product = New System.Windows.Forms.GroupBox()
		Me.pnlProd_0 = New System.Windows.Forms.Panel()
		Me.ProdText_0 = New System.Windows.Forms.TextBox()
		Me.ProdLabel_0 = New System.Windows.Forms.Label()
		Me.TabTable = New System.Windows.Forms.TabPage()
		Me.fgTable = New System.Windows.Forms.DataGridView()
		Me.cfgCurve = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
		Me.cfgTest = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgConc = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgPm = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgdPdt = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgTv = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgIE = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgXPar = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.pnlTable = New System.Windows.Forms.Panel()
		Me.lbF10 = New System.Windows.Forms.Label()
		Me.lbF9 = New System.Windows.Forms.Label()
		Me.lbF8 = New System.Windows.Forms.Label()
		Me.lbF7 = New System.Windows.Forms.Label()
		Me.lbF6 = New System.Windows.Forms.Label()
		Me.lbF5 = New System.Windows.Forms.Label()
		Me.lbF4 = New System.Windows.Forms.Label()
		Me.TabCurve = New System.Windows.Forms.TabPage()
		Me.Chk_dPdt = New System.Windows.Forms.CheckBox()
		Me.lb_TestNo = New System.Windows.Forms.Label()
		Me.pnlCmdCurve_PN = New System.Windows.Forms.Panel()
		Me.fgEval = New System.Windows.Forms.DataGridView()
		Me.cfgE0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgE1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgE2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgE3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgE4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.pnlCmdCurve = New System.Windows.Forms.Panel()
		Me.lblEval_M = New System.Windows.Forms.Label()
		Me.lblEval_B = New System.Windows.Forms.Label()
		Me.lblEval_1 = New System.Windows.Forms.Label()
		Me.lblEval_2 = New System.Windows.Forms.Label()
		Me.lbXY_Cu = New System.Windows.Forms.Label()
		Me.CuField = New System.Windows.Forms.PictureBox()
		Me.TabGraph = New System.Windows.Forms.TabPage()
		Me.GrField1 = New System.Windows.Forms.PictureBox()
		Me.GrField0 = New System.Windows.Forms.PictureBox()
		Me.TabAudit = New System.Windows.Forms.TabPage()
		Me.fgUsers = New System.Windows.Forms.DataGridView()
		Me.cfgU0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgU1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgU2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.fgAudit = New System.Windows.Forms.DataGridView()
		Me.cfgAudit_0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgAudit_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgAudit_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgAudit_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgAudit_4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgAudit_5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ImageList_tab = New System.Windows.Forms.ImageList(Me.components)
		Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
		Me.pnlCmds = New System.Windows.Forms.Panel()
		Me.rep_graph_font = New System.Windows.Forms.Label()
		Me.fgProc = New System.Windows.Forms.DataGridView()
		Me.cfgProc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgTests1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.fgPmax = New System.Windows.Forms.DataGridView()
		Me.cfgR0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgR1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgR2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgR3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgR4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgR5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgR6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgR7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgR8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgR9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.lbFont = New System.Windows.Forms.Label()
		Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
		Me.fgLOC = New System.Windows.Forms.DataGridView()
		Me.cfgLOC0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgLOC1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgLOC2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgLOC3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgLOC4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgLOC5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgLOC6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.fgLEL = New System.Windows.Forms.DataGridView()
		Me.cfgLEL0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgLEL1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgLEL2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgLEL3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgLEL4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgLEL5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgLEL6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
		Me.fgdPdt = New System.Windows.Forms.DataGridView()
		Me.cfgD0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgD1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgD2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgD3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgD4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgD5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgD6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgD7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgD8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgD9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.fgKmax = New System.Windows.Forms.DataGridView()
		Me.cfgK0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgK1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgK2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgK3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgK4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgK5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgK6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgK7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgK8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfgK9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.picPrint = New System.Windows.Forms.PictureBox()
		Me.pnlPmax = New System.Windows.Forms.Panel()
		Me.pnldPdt = New System.Windows.Forms.Panel()
		Me.pnlKmax = New System.Windows.Forms.Panel()
		Me.pnlLEL = New System.Windows.Forms.Panel()
		Me.pnlLOC = New System.Windows.Forms.Panel()
		Me.pnlProc = New System.Windows.Forms.Panel()
		Me.MnuExtrapol = New System.Windows.Forms.ToolStripMenuItem()
		CType(Me.ComIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MainMenu1.SuspendLayout()
		Me.sbUser.SuspendLayout()
		Me.TabMain.SuspendLayout()
		Me.TabInfo.SuspendLayout()
		Me.fr_Tested.SuspendLayout()
		Me.pnlSite.SuspendLayout()
		Me.pnlPlant.SuspendLayout()
		CType(Me.pic_locked, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pic_unlocked, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fr_Info.SuspendLayout()
		Me.pnlComment.SuspendLayout()
		Me.pnlProd_5.SuspendLayout()
		Me.pnlProd_4.SuspendLayout()
		Me.pnlProd_3.SuspendLayout()
		Me.pnlProd_2.SuspendLayout()
		Me.pnlProd_1.SuspendLayout()
		Me.fr_Product.SuspendLayout()
		Me.pnlProd_0.SuspendLayout()
		Me.TabTable.SuspendLayout()
		CType(Me.fgTable, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlTable.SuspendLayout()
		Me.TabCurve.SuspendLayout()
		Me.pnlCmdCurve_PN.SuspendLayout()
		CType(Me.fgEval, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlCmdCurve.SuspendLayout()
		CType(Me.CuField, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabGraph.SuspendLayout()
		CType(Me.GrField1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.GrField0, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabAudit.SuspendLayout()
		CType(Me.fgUsers, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgAudit, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlCmds.SuspendLayout()
		CType(Me.fgProc, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgPmax, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgLOC, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgLEL, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgdPdt, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fgKmax, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picPrint, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlPmax.SuspendLayout()
		Me.pnldPdt.SuspendLayout()
		Me.pnlKmax.SuspendLayout()
		Me.pnlLEL.SuspendLayout()
		Me.pnlLOC.SuspendLayout()
		Me.pnlProc.SuspendLayout()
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
		Me.cmdOpen.Location = New System.Drawing.Point(6, 56)
		Me.cmdOpen.Margin = New System.Windows.Forms.Padding(6)
		Me.cmdOpen.Name = "cmdOpen"
		Me.cmdOpen.Size = New System.Drawing.Size(42, 42)
		Me.cmdOpen.TabIndex = 138
		Me.cmdOpen.TabStop = False
		Me.cmdOpen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdOpen, " open - filename ")
		Me.cmdOpen.UseVisualStyleBackColor = False
		'
		'cmdNew
		'
		Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNew.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.cmdNew.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.cmdNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
		Me.cmdNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNew.Image = CType(resources.GetObject("cmdNew.Image"), System.Drawing.Image)
		Me.cmdNew.Location = New System.Drawing.Point(6, 106)
		Me.cmdNew.Margin = New System.Windows.Forms.Padding(6)
		Me.cmdNew.Name = "cmdNew"
		Me.cmdNew.Size = New System.Drawing.Size(42, 42)
		Me.cmdNew.TabIndex = 134
		Me.cmdNew.TabStop = False
		Me.cmdNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdNew, " new file ")
		Me.cmdNew.UseVisualStyleBackColor = False
		'
		'cmdPrint
		'
		Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrint.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.cmdPrint.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.cmdPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
		Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
		Me.cmdPrint.Location = New System.Drawing.Point(6, 256)
		Me.cmdPrint.Margin = New System.Windows.Forms.Padding(6)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.Size = New System.Drawing.Size(42, 42)
		Me.cmdPrint.TabIndex = 139
		Me.cmdPrint.TabStop = False
		Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdPrint, " report ")
		Me.cmdPrint.UseVisualStyleBackColor = False
		'
		'cmdNext
		'
		Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNext.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.cmdNext.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.cmdNext.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
		Me.cmdNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNext.Image = CType(resources.GetObject("cmdNext.Image"), System.Drawing.Image)
		Me.cmdNext.Location = New System.Drawing.Point(6, 478)
		Me.cmdNext.Margin = New System.Windows.Forms.Padding(6)
		Me.cmdNext.Name = "cmdNext"
		Me.cmdNext.Size = New System.Drawing.Size(42, 103)
		Me.cmdNext.TabIndex = 140
		Me.cmdNext.TabStop = False
		Me.cmdNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdNext, " next test ")
		Me.cmdNext.UseVisualStyleBackColor = False
		'
		'ComIcon
		'
		Me.ComIcon.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComIcon.Image = CType(resources.GetObject("ComIcon.Image"), System.Drawing.Image)
		Me.ComIcon.Location = New System.Drawing.Point(4, 390)
		Me.ComIcon.Name = "ComIcon"
		Me.ComIcon.Size = New System.Drawing.Size(40, 22)
		Me.ComIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.ComIcon.TabIndex = 141
		Me.ComIcon.TabStop = False
		Me.ToolTip1.SetToolTip(Me.ComIcon, " no connection ... ")
		Me.ComIcon.Visible = False
		'
		'cmdOver
		'
		Me.cmdOver.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOver.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOver.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdOver.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOver.Image = CType(resources.GetObject("cmdOver.Image"), System.Drawing.Image)
		Me.cmdOver.Location = New System.Drawing.Point(2, 2)
		Me.cmdOver.Name = "cmdOver"
		Me.cmdOver.Size = New System.Drawing.Size(40, 40)
		Me.cmdOver.TabIndex = 58
		Me.cmdOver.TabStop = False
		Me.cmdOver.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdOver, " show overview ")
		Me.cmdOver.UseVisualStyleBackColor = False
		Me.cmdOver.Visible = False
		'
		'cmdPart
		'
		Me.cmdPart.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPart.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPart.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdPart.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPart.Image = CType(resources.GetObject("cmdPart.Image"), System.Drawing.Image)
		Me.cmdPart.Location = New System.Drawing.Point(2, 2)
		Me.cmdPart.Name = "cmdPart"
		Me.cmdPart.Size = New System.Drawing.Size(40, 40)
		Me.cmdPart.TabIndex = 59
		Me.cmdPart.TabStop = False
		Me.cmdPart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdPart, " show partview ")
		Me.cmdPart.UseVisualStyleBackColor = False
		'
		'cmdNextCurve
		'
		Me.cmdNextCurve.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNextCurve.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNextCurve.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdNextCurve.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNextCurve.Image = CType(resources.GetObject("cmdNextCurve.Image"), System.Drawing.Image)
		Me.cmdNextCurve.Location = New System.Drawing.Point(2, 22)
		Me.cmdNextCurve.Name = "cmdNextCurve"
		Me.cmdNextCurve.Size = New System.Drawing.Size(20, 20)
		Me.cmdNextCurve.TabIndex = 166
		Me.cmdNextCurve.TabStop = False
		Me.cmdNextCurve.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdNextCurve, " next   (page down) ")
		Me.cmdNextCurve.UseVisualStyleBackColor = False
		'
		'cmdPreviousCurve
		'
		Me.cmdPreviousCurve.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPreviousCurve.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPreviousCurve.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdPreviousCurve.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPreviousCurve.Image = CType(resources.GetObject("cmdPreviousCurve.Image"), System.Drawing.Image)
		Me.cmdPreviousCurve.Location = New System.Drawing.Point(2, 2)
		Me.cmdPreviousCurve.Name = "cmdPreviousCurve"
		Me.cmdPreviousCurve.Size = New System.Drawing.Size(20, 20)
		Me.cmdPreviousCurve.TabIndex = 165
		Me.cmdPreviousCurve.TabStop = False
		Me.cmdPreviousCurve.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdPreviousCurve, " previous   (page up) ")
		Me.cmdPreviousCurve.UseVisualStyleBackColor = False
		'
		'cmdEval_2
		'
		Me.cmdEval_2.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEval_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEval_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdEval_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEval_2.ForeColor = System.Drawing.Color.Blue
		Me.cmdEval_2.Image = CType(resources.GetObject("cmdEval_2.Image"), System.Drawing.Image)
		Me.cmdEval_2.Location = New System.Drawing.Point(90, 2)
		Me.cmdEval_2.Name = "cmdEval_2"
		Me.cmdEval_2.Size = New System.Drawing.Size(40, 40)
		Me.cmdEval_2.TabIndex = 168
		Me.cmdEval_2.TabStop = False
		Me.cmdEval_2.Text = "2"
		Me.ToolTip1.SetToolTip(Me.cmdEval_2, " evaluate channel 2 only ")
		Me.cmdEval_2.UseVisualStyleBackColor = False
		'
		'cmdEval_B
		'
		Me.cmdEval_B.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEval_B.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEval_B.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdEval_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEval_B.ForeColor = System.Drawing.Color.Green
		Me.cmdEval_B.Image = CType(resources.GetObject("cmdEval_B.Image"), System.Drawing.Image)
		Me.cmdEval_B.Location = New System.Drawing.Point(130, 2)
		Me.cmdEval_B.Name = "cmdEval_B"
		Me.cmdEval_B.Size = New System.Drawing.Size(40, 40)
		Me.cmdEval_B.TabIndex = 169
		Me.cmdEval_B.TabStop = False
		Me.cmdEval_B.Text = "B"
		Me.ToolTip1.SetToolTip(Me.cmdEval_B, " evaluate both channels ")
		Me.cmdEval_B.UseVisualStyleBackColor = False
		'
		'cmdEval_M
		'
		Me.cmdEval_M.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEval_M.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEval_M.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdEval_M.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEval_M.ForeColor = System.Drawing.Color.Gray
		Me.cmdEval_M.Image = CType(resources.GetObject("cmdEval_M.Image"), System.Drawing.Image)
		Me.cmdEval_M.Location = New System.Drawing.Point(170, 2)
		Me.cmdEval_M.Name = "cmdEval_M"
		Me.cmdEval_M.Size = New System.Drawing.Size(40, 40)
		Me.cmdEval_M.TabIndex = 170
		Me.cmdEval_M.TabStop = False
		Me.cmdEval_M.Text = "M"
		Me.ToolTip1.SetToolTip(Me.cmdEval_M, " manual evaluation ")
		Me.cmdEval_M.UseVisualStyleBackColor = False
		'
		'cmdEval_1
		'
		Me.cmdEval_1.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEval_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEval_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdEval_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEval_1.ForeColor = System.Drawing.Color.Red
		Me.cmdEval_1.Image = CType(resources.GetObject("cmdEval_1.Image"), System.Drawing.Image)
		Me.cmdEval_1.Location = New System.Drawing.Point(50, 2)
		Me.cmdEval_1.Name = "cmdEval_1"
		Me.cmdEval_1.Size = New System.Drawing.Size(40, 40)
		Me.cmdEval_1.TabIndex = 171
		Me.cmdEval_1.TabStop = False
		Me.cmdEval_1.Text = "1"
		Me.ToolTip1.SetToolTip(Me.cmdEval_1, " evaluate channel 1 only ")
		Me.cmdEval_1.UseVisualStyleBackColor = False
		'
		'cmdOpenProduct
		'
		Me.cmdOpenProduct.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOpenProduct.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOpenProduct.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.cmdOpenProduct.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.cmdOpenProduct.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
		Me.cmdOpenProduct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdOpenProduct.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOpenProduct.Image = CType(resources.GetObject("cmdOpenProduct.Image"), System.Drawing.Image)
		Me.cmdOpenProduct.Location = New System.Drawing.Point(6, 6)
		Me.cmdOpenProduct.Margin = New System.Windows.Forms.Padding(6)
		Me.cmdOpenProduct.Name = "cmdOpenProduct"
		Me.cmdOpenProduct.Size = New System.Drawing.Size(42, 42)
		Me.cmdOpenProduct.TabIndex = 143
		Me.cmdOpenProduct.TabStop = False
		Me.cmdOpenProduct.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdOpenProduct, " open - product  ")
		Me.cmdOpenProduct.UseVisualStyleBackColor = False
		'
		'CmdSave
		'
		Me.CmdSave.BackColor = System.Drawing.Color.Transparent
		Me.CmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdSave.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.CmdSave.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
		Me.CmdSave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.CmdSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
		Me.CmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.CmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdSave.Image = CType(resources.GetObject("CmdSave.Image"), System.Drawing.Image)
		Me.CmdSave.Location = New System.Drawing.Point(6, 156)
		Me.CmdSave.Margin = New System.Windows.Forms.Padding(6)
		Me.CmdSave.Name = "CmdSave"
		Me.CmdSave.Size = New System.Drawing.Size(42, 42)
		Me.CmdSave.TabIndex = 160
		Me.CmdSave.TabStop = False
		Me.CmdSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.CmdSave, " save file as ... ")
		Me.CmdSave.UseVisualStyleBackColor = False
		'
		'CmdExport
		'
		Me.CmdExport.BackColor = System.Drawing.Color.Transparent
		Me.CmdExport.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdExport.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.CmdExport.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
		Me.CmdExport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.CmdExport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
		Me.CmdExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.CmdExport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdExport.Image = CType(resources.GetObject("CmdExport.Image"), System.Drawing.Image)
		Me.CmdExport.Location = New System.Drawing.Point(6, 206)
		Me.CmdExport.Margin = New System.Windows.Forms.Padding(6)
		Me.CmdExport.Name = "CmdExport"
		Me.CmdExport.Size = New System.Drawing.Size(42, 42)
		Me.CmdExport.TabIndex = 161
		Me.CmdExport.TabStop = False
		Me.CmdExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.CmdExport, " export")
		Me.CmdExport.UseVisualStyleBackColor = False
		'
		'Timer_Main
		'
		Me.Timer_Main.Interval = 50
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFile, Me.MnuProcedures, Me.MnuTools, Me.MnuSystem, Me.MnuHelp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(934, 29)
		Me.MainMenu1.TabIndex = 59
		'
		'MnuFile
		'
		Me.MnuFile.AutoSize = False
		Me.MnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuNew, Me.MnuOpenProduct, Me.MnuOpen, Me.MnuSave, Me.MnuSep10, Me.MnuShowReport, Me.MnuMaskSelect, Me.MnuSep11, Me.MnuExport, Me.MnuSep12, Me.MnuExit2})
		Me.MnuFile.Name = "MnuFile"
		Me.MnuFile.Size = New System.Drawing.Size(94, 25)
		Me.MnuFile.Text = "File     "
		'
		'MnuNew
		'
		Me.MnuNew.AutoSize = False
		Me.MnuNew.Name = "MnuNew"
		Me.MnuNew.Size = New System.Drawing.Size(210, 25)
		Me.MnuNew.Text = "New"
		Me.MnuNew.ToolTipText = " new file "
		'
		'MnuOpenProduct
		'
		Me.MnuOpenProduct.AutoSize = False
		Me.MnuOpenProduct.Name = "MnuOpenProduct"
		Me.MnuOpenProduct.Size = New System.Drawing.Size(210, 25)
		Me.MnuOpenProduct.Text = "Open  -  product"
		Me.MnuOpenProduct.ToolTipText = " search for product "
		'
		'MnuOpen
		'
		Me.MnuOpen.AutoSize = False
		Me.MnuOpen.Name = "MnuOpen"
		Me.MnuOpen.Size = New System.Drawing.Size(210, 25)
		Me.MnuOpen.Text = "Open  -  filename"
		Me.MnuOpen.ToolTipText = " search for filename "
		'
		'MnuSave
		'
		Me.MnuSave.AutoSize = False
		Me.MnuSave.Name = "MnuSave"
		Me.MnuSave.Size = New System.Drawing.Size(210, 25)
		Me.MnuSave.Text = "Save as ..."
		Me.MnuSave.ToolTipText = " save file as ...  "
		'
		'MnuSep10
		'
		Me.MnuSep10.Name = "MnuSep10"
		Me.MnuSep10.Size = New System.Drawing.Size(198, 6)
		'
		'MnuShowReport
		'
		Me.MnuShowReport.AutoSize = False
		Me.MnuShowReport.Name = "MnuShowReport"
		Me.MnuShowReport.Size = New System.Drawing.Size(210, 25)
		Me.MnuShowReport.Text = "Report:   Show and Print"
		'
		'MnuMaskSelect
		'
		Me.MnuMaskSelect.AutoSize = False
		Me.MnuMaskSelect.Name = "MnuMaskSelect"
		Me.MnuMaskSelect.Size = New System.Drawing.Size(210, 25)
		Me.MnuMaskSelect.Text = "Report:   Select a Mask"
		'
		'MnuSep11
		'
		Me.MnuSep11.Name = "MnuSep11"
		Me.MnuSep11.Size = New System.Drawing.Size(198, 6)
		'
		'MnuExport
		'
		Me.MnuExport.AutoSize = False
		Me.MnuExport.Name = "MnuExport"
		Me.MnuExport.Size = New System.Drawing.Size(210, 25)
		Me.MnuExport.Text = "Export"
		'
		'MnuSep12
		'
		Me.MnuSep12.Name = "MnuSep12"
		Me.MnuSep12.Size = New System.Drawing.Size(198, 6)
		'
		'MnuExit2
		'
		Me.MnuExit2.AutoSize = False
		Me.MnuExit2.Name = "MnuExit2"
		Me.MnuExit2.Size = New System.Drawing.Size(210, 25)
		Me.MnuExit2.Text = "Exit"
		Me.MnuExit2.ToolTipText = " exit the program "
		'
		'MnuProcedures
		'
		Me.MnuProcedures.AutoSize = False
		Me.MnuProcedures.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuProcedures_current, Me.MnuProcedures_new})
		Me.MnuProcedures.Name = "MnuProcedures"
		Me.MnuProcedures.Size = New System.Drawing.Size(90, 25)
		Me.MnuProcedures.Text = "Procedures  "
		'
		'MnuProcedures_current
		'
		Me.MnuProcedures_current.AutoSize = False
		Me.MnuProcedures_current.Enabled = False
		Me.MnuProcedures_current.Name = "MnuProcedures_current"
		Me.MnuProcedures_current.Size = New System.Drawing.Size(210, 25)
		Me.MnuProcedures_current.Text = "current file"
		'
		'MnuProcedures_new
		'
		Me.MnuProcedures_new.AutoSize = False
		Me.MnuProcedures_new.Name = "MnuProcedures_new"
		Me.MnuProcedures_new.Size = New System.Drawing.Size(210, 25)
		Me.MnuProcedures_new.Text = "new file   (general)"
		'
		'MnuTools
		'
		Me.MnuTools.AutoSize = False
		Me.MnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuQuiescent, Me.MnuTurbulent, Me.MnuExtrapol, Me.MnuSep2, Me.MnuCom, Me.MnuIO, Me.MnuSep3, Me.MnuCalculate})
		Me.MnuTools.Name = "MnuTools"
		Me.MnuTools.Size = New System.Drawing.Size(90, 25)
		Me.MnuTools.Text = "Tools     "
		'
		'MnuQuiescent
		'
		Me.MnuQuiescent.AutoSize = False
		Me.MnuQuiescent.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuPP_1, Me.MnuPP_2})
		Me.MnuQuiescent.Name = "MnuQuiescent"
		Me.MnuQuiescent.Size = New System.Drawing.Size(230, 25)
		Me.MnuQuiescent.Text = "Partial  Pressure,  quiescent"
		'
		'MnuPP_1
		'
		Me.MnuPP_1.AutoSize = False
		Me.MnuPP_1.Name = "MnuPP_1"
		Me.MnuPP_1.Size = New System.Drawing.Size(230, 25)
		Me.MnuPP_1.Text = "1.  Gas  /  Air"
		'
		'MnuPP_2
		'
		Me.MnuPP_2.AutoSize = False
		Me.MnuPP_2.Name = "MnuPP_2"
		Me.MnuPP_2.Size = New System.Drawing.Size(230, 25)
		Me.MnuPP_2.Text = "2.  Gas  /  Air  /  Inert gas"
		'
		'MnuTurbulent
		'
		Me.MnuTurbulent.AutoSize = False
		Me.MnuTurbulent.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuPP_3, Me.MnuPP_4, Me.MnuPP_5})
		Me.MnuTurbulent.Name = "MnuTurbulent"
		Me.MnuTurbulent.Size = New System.Drawing.Size(230, 25)
		Me.MnuTurbulent.Text = "Partial  Pressure,  turbulent"
		'
		'MnuPP_3
		'
		Me.MnuPP_3.AutoSize = False
		Me.MnuPP_3.Name = "MnuPP_3"
		Me.MnuPP_3.Size = New System.Drawing.Size(250, 25)
		Me.MnuPP_3.Text = "3.  Dust  /  Gas  /  Air"
		'
		'MnuPP_4
		'
		Me.MnuPP_4.AutoSize = False
		Me.MnuPP_4.Name = "MnuPP_4"
		Me.MnuPP_4.Size = New System.Drawing.Size(250, 25)
		Me.MnuPP_4.Text = "4.  Dust  /  Gas  /  Air  /  Inert gas"
		'
		'MnuPP_5
		'
		Me.MnuPP_5.AutoSize = False
		Me.MnuPP_5.Name = "MnuPP_5"
		Me.MnuPP_5.Size = New System.Drawing.Size(250, 25)
		Me.MnuPP_5.Text = "5.  Dust  /  Air  /  Inert gas"
		'
		'MnuSep2
		'
		Me.MnuSep2.Name = "MnuSep2"
		Me.MnuSep2.Size = New System.Drawing.Size(214, 6)
		'
		'MnuCom
		'
		Me.MnuCom.AutoSize = False
		Me.MnuCom.Name = "MnuCom"
		Me.MnuCom.Size = New System.Drawing.Size(230, 25)
		Me.MnuCom.Text = "Check:   Interface"
		'
		'MnuIO
		'
		Me.MnuIO.AutoSize = False
		Me.MnuIO.Name = "MnuIO"
		Me.MnuIO.Size = New System.Drawing.Size(230, 25)
		Me.MnuIO.Text = "Check:   IO - Port"
		'
		'MnuSep3
		'
		Me.MnuSep3.Name = "MnuSep3"
		Me.MnuSep3.Size = New System.Drawing.Size(214, 6)
		'
		'MnuCalculate
		'
		Me.MnuCalculate.AutoSize = False
		Me.MnuCalculate.Name = "MnuCalculate"
		Me.MnuCalculate.Size = New System.Drawing.Size(230, 25)
		Me.MnuCalculate.Text = "Calculator"
		'
		'MnuSystem
		'
		Me.MnuSystem.AutoSize = False
		Me.MnuSystem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuPressure, Me.MnuSep6, Me.MnuTeltefen, Me.MnuVariables})
		Me.MnuSystem.Name = "MnuSystem"
		Me.MnuSystem.Size = New System.Drawing.Size(90, 25)
		Me.MnuSystem.Text = "System    "
		'
		'MnuPressure
		'
		Me.MnuPressure.AutoSize = False
		Me.MnuPressure.Name = "MnuPressure"
		Me.MnuPressure.Size = New System.Drawing.Size(210, 25)
		Me.MnuPressure.Text = "Pressure  Sensors"
		'
		'MnuSep6
		'
		Me.MnuSep6.Name = "MnuSep6"
		Me.MnuSep6.Size = New System.Drawing.Size(161, 6)
		'
		'MnuTeltefen
		'
		Me.MnuTeltefen.AutoSize = False
		Me.MnuTeltefen.Name = "MnuTeltefen"
		Me.MnuTeltefen.Size = New System.Drawing.Size(210, 25)
		Me.MnuTeltefen.Text = "TELTEFEN 332"
		'
		'MnuVariables
		'
		Me.MnuVariables.AutoSize = False
		Me.MnuVariables.Name = "MnuVariables"
		Me.MnuVariables.Size = New System.Drawing.Size(210, 25)
		Me.MnuVariables.Text = "Variables"
		'
		'MnuHelp
		'
		Me.MnuHelp.AutoSize = False
		Me.MnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuHelp_E_Manual, Me.MnuHelp_E_Annex, Me.MnuSep8, Me.MnuHelp_D_Manual, Me.MnuHelp_D_Annex, Me.MnuSep9, Me.MnuUpdate, Me.MnuAbout})
		Me.MnuHelp.Name = "MnuHelp"
		Me.MnuHelp.Size = New System.Drawing.Size(90, 25)
		Me.MnuHelp.Text = "Help     "
		'
		'MnuHelp_E_Manual
		'
		Me.MnuHelp_E_Manual.AutoSize = False
		Me.MnuHelp_E_Manual.Name = "MnuHelp_E_Manual"
		Me.MnuHelp_E_Manual.Size = New System.Drawing.Size(210, 25)
		Me.MnuHelp_E_Manual.Text = "E:  Manual"
		'
		'MnuHelp_E_Annex
		'
		Me.MnuHelp_E_Annex.AutoSize = False
		Me.MnuHelp_E_Annex.Name = "MnuHelp_E_Annex"
		Me.MnuHelp_E_Annex.Size = New System.Drawing.Size(210, 25)
		Me.MnuHelp_E_Annex.Text = "E:  Annex"
		'
		'MnuSep8
		'
		Me.MnuSep8.Name = "MnuSep8"
		Me.MnuSep8.Size = New System.Drawing.Size(144, 6)
		'
		'MnuHelp_D_Manual
		'
		Me.MnuHelp_D_Manual.AutoSize = False
		Me.MnuHelp_D_Manual.Name = "MnuHelp_D_Manual"
		Me.MnuHelp_D_Manual.Size = New System.Drawing.Size(210, 25)
		Me.MnuHelp_D_Manual.Text = "D:  Handbuch"
		'
		'MnuHelp_D_Annex
		'
		Me.MnuHelp_D_Annex.AutoSize = False
		Me.MnuHelp_D_Annex.Name = "MnuHelp_D_Annex"
		Me.MnuHelp_D_Annex.Size = New System.Drawing.Size(210, 25)
		Me.MnuHelp_D_Annex.Text = "D:  Anhang"
		'
		'MnuSep9
		'
		Me.MnuSep9.Name = "MnuSep9"
		Me.MnuSep9.Size = New System.Drawing.Size(144, 6)
		'
		'MnuUpdate
		'
		Me.MnuUpdate.AutoSize = False
		Me.MnuUpdate.Name = "MnuUpdate"
		Me.MnuUpdate.Size = New System.Drawing.Size(210, 25)
		Me.MnuUpdate.Text = "Update"
		'
		'MnuAbout
		'
		Me.MnuAbout.AutoSize = False
		Me.MnuAbout.Name = "MnuAbout"
		Me.MnuAbout.Size = New System.Drawing.Size(210, 25)
		Me.MnuAbout.Text = "Info"
		'
		'sbUser
		'
		Me.sbUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sbUser.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbp_User, Me.sbp_Level, Me.sbp_Comm, Me.sbp_Product, Me.sbp_Filename})
		Me.sbUser.Location = New System.Drawing.Point(0, 613)
		Me.sbUser.Name = "sbUser"
		Me.sbUser.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
		Me.sbUser.ShowItemToolTips = True
		Me.sbUser.Size = New System.Drawing.Size(934, 25)
		Me.sbUser.SizingGrip = False
		Me.sbUser.TabIndex = 61
		'
		'sbp_User
		'
		Me.sbp_User.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
		Me.sbp_User.Image = CType(resources.GetObject("sbp_User.Image"), System.Drawing.Image)
		Me.sbp_User.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.sbp_User.ImageTransparentColor = System.Drawing.Color.Silver
		Me.sbp_User.Name = "sbp_User"
		Me.sbp_User.Size = New System.Drawing.Size(63, 20)
		Me.sbp_User.Text = "            "
		Me.sbp_User.ToolTipText = " username "
		'
		'sbp_Level
		'
		Me.sbp_Level.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
		Me.sbp_Level.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.sbp_Level.Name = "sbp_Level"
		Me.sbp_Level.Size = New System.Drawing.Size(41, 20)
		Me.sbp_Level.Text = "          "
		Me.sbp_Level.ToolTipText = " authorization "
		'
		'sbp_Comm
		'
		Me.sbp_Comm.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
		Me.sbp_Comm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.sbp_Comm.Name = "sbp_Comm"
		Me.sbp_Comm.Size = New System.Drawing.Size(41, 20)
		Me.sbp_Comm.Text = "          "
		Me.sbp_Comm.ToolTipText = " type of interface "
		'
		'sbp_Product
		'
		Me.sbp_Product.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
		Me.sbp_Product.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.sbp_Product.Name = "sbp_Product"
		Me.sbp_Product.Size = New System.Drawing.Size(740, 20)
		Me.sbp_Product.Spring = True
		Me.sbp_Product.ToolTipText = " product "
		'
		'sbp_Filename
		'
		Me.sbp_Filename.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.sbp_Filename.Name = "sbp_Filename"
		Me.sbp_Filename.Size = New System.Drawing.Size(34, 20)
		Me.sbp_Filename.Text = "         "
		Me.sbp_Filename.ToolTipText = " filename "
		'
		'SerialPort
		'
		Me.SerialPort.StopBits = System.IO.Ports.StopBits.Two
		'
		'TabMain
		'
		Me.TabMain.Appearance = System.Windows.Forms.TabAppearance.Buttons
		Me.TabMain.Controls.Add(Me.TabInfo)
		Me.TabMain.Controls.Add(Me.TabTable)
		Me.TabMain.Controls.Add(Me.TabCurve)
		Me.TabMain.Controls.Add(Me.TabGraph)
		Me.TabMain.Controls.Add(Me.TabAudit)
		Me.TabMain.ImageList = Me.ImageList_tab
		Me.TabMain.ItemSize = New System.Drawing.Size(78, 26)
		Me.TabMain.Location = New System.Drawing.Point(12, 32)
		Me.TabMain.Multiline = True
		Me.TabMain.Name = "TabMain"
		Me.TabMain.SelectedIndex = 0
		Me.TabMain.Size = New System.Drawing.Size(860, 424)
		Me.TabMain.TabIndex = 62
		'
		'TabInfo
		'
		Me.TabInfo.BackColor = System.Drawing.SystemColors.Control
		Me.TabInfo.Controls.Add(Me.fr_Tested)
		Me.TabInfo.Controls.Add(Me.fr_Info)
		Me.TabInfo.Controls.Add(Me.fr_Product)
		Me.TabInfo.Location = New System.Drawing.Point(4, 30)
		Me.TabInfo.Name = "TabInfo"
		Me.TabInfo.Size = New System.Drawing.Size(852, 390)
		Me.TabInfo.TabIndex = 2
		Me.TabInfo.Text = "        Info        "
		'
		'fr_Tested
		'
		Me.fr_Tested.BackColor = System.Drawing.SystemColors.Control
		Me.fr_Tested.Controls.Add(Me.pnlSite)
		Me.fr_Tested.Controls.Add(Me.pnlPlant)
		Me.fr_Tested.Controls.Add(Me.pic_locked)
		Me.fr_Tested.Controls.Add(Me.pic_unlocked)
		Me.fr_Tested.Controls.Add(Me.lbFile)
		Me.fr_Tested.Controls.Add(Me.lbStatus)
		Me.fr_Tested.Controls.Add(Me.lb_status)
		Me.fr_Tested.Controls.Add(Me.lb_filename)
		Me.fr_Tested.Controls.Add(Me.lb_created)
		Me.fr_Tested.Controls.Add(Me.lbDate)
		Me.fr_Tested.Controls.Add(Me.lb_tested)
		Me.fr_Tested.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_Tested.Location = New System.Drawing.Point(6, 44)
		Me.fr_Tested.Name = "fr_Tested"
		Me.fr_Tested.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fr_Tested.Size = New System.Drawing.Size(597, 82)
		Me.fr_Tested.TabIndex = 22
		Me.fr_Tested.TabStop = False
		'
		'pnlSite
		'
		Me.pnlSite.BackColor = System.Drawing.Color.White
		Me.pnlSite.Controls.Add(Me.txtSite)
		Me.pnlSite.Location = New System.Drawing.Point(299, 12)
		Me.pnlSite.Name = "pnlSite"
		Me.pnlSite.Size = New System.Drawing.Size(210, 20)
		Me.pnlSite.TabIndex = 137
		'
		'txtSite
		'
		Me.txtSite.BackColor = System.Drawing.Color.White
		Me.txtSite.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtSite.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSite.ForeColor = System.Drawing.Color.Black
		Me.txtSite.Location = New System.Drawing.Point(5, 3)
		Me.txtSite.MaxLength = 39
		Me.txtSite.Name = "txtSite"
		Me.txtSite.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSite.Size = New System.Drawing.Size(200, 13)
		Me.txtSite.TabIndex = 0
		'
		'pnlPlant
		'
		Me.pnlPlant.BackColor = System.Drawing.Color.White
		Me.pnlPlant.Controls.Add(Me.txtPlant)
		Me.pnlPlant.Location = New System.Drawing.Point(86, 12)
		Me.pnlPlant.Name = "pnlPlant"
		Me.pnlPlant.Size = New System.Drawing.Size(210, 20)
		Me.pnlPlant.TabIndex = 136
		'
		'txtPlant
		'
		Me.txtPlant.BackColor = System.Drawing.Color.White
		Me.txtPlant.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtPlant.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPlant.ForeColor = System.Drawing.Color.Black
		Me.txtPlant.Location = New System.Drawing.Point(5, 3)
		Me.txtPlant.MaxLength = 39
		Me.txtPlant.Name = "txtPlant"
		Me.txtPlant.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPlant.Size = New System.Drawing.Size(200, 13)
		Me.txtPlant.TabIndex = 0
		'
		'pic_locked
		'
		Me.pic_locked.Image = CType(resources.GetObject("pic_locked.Image"), System.Drawing.Image)
		Me.pic_locked.Location = New System.Drawing.Point(554, 34)
		Me.pic_locked.Name = "pic_locked"
		Me.pic_locked.Size = New System.Drawing.Size(33, 42)
		Me.pic_locked.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.pic_locked.TabIndex = 24
		Me.pic_locked.TabStop = False
		Me.pic_locked.Visible = False
		'
		'pic_unlocked
		'
		Me.pic_unlocked.Image = CType(resources.GetObject("pic_unlocked.Image"), System.Drawing.Image)
		Me.pic_unlocked.Location = New System.Drawing.Point(554, 34)
		Me.pic_unlocked.Name = "pic_unlocked"
		Me.pic_unlocked.Size = New System.Drawing.Size(33, 42)
		Me.pic_unlocked.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.pic_unlocked.TabIndex = 23
		Me.pic_unlocked.TabStop = False
		Me.pic_unlocked.Visible = False
		'
		'lbFile
		'
		Me.lbFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.lbFile.Location = New System.Drawing.Point(86, 34)
		Me.lbFile.Name = "lbFile"
		Me.lbFile.Size = New System.Drawing.Size(423, 20)
		Me.lbFile.TabIndex = 22
		Me.lbFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbStatus
		'
		Me.lbStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.lbStatus.Location = New System.Drawing.Point(352, 56)
		Me.lbStatus.Name = "lbStatus"
		Me.lbStatus.Size = New System.Drawing.Size(157, 20)
		Me.lbStatus.TabIndex = 21
		Me.lbStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lb_status
		'
		Me.lb_status.BackColor = System.Drawing.Color.Transparent
		Me.lb_status.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_status.ForeColor = System.Drawing.Color.Black
		Me.lb_status.Location = New System.Drawing.Point(299, 56)
		Me.lb_status.Name = "lb_status"
		Me.lb_status.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lb_status.Size = New System.Drawing.Size(47, 20)
		Me.lb_status.TabIndex = 20
		Me.lb_status.Text = "status"
		Me.lb_status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lb_filename
		'
		Me.lb_filename.BackColor = System.Drawing.Color.Transparent
		Me.lb_filename.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_filename.ForeColor = System.Drawing.Color.Black
		Me.lb_filename.Location = New System.Drawing.Point(6, 34)
		Me.lb_filename.Name = "lb_filename"
		Me.lb_filename.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lb_filename.Size = New System.Drawing.Size(76, 20)
		Me.lb_filename.TabIndex = 19
		Me.lb_filename.Text = "filename"
		Me.lb_filename.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lb_created
		'
		Me.lb_created.BackColor = System.Drawing.Color.Transparent
		Me.lb_created.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_created.ForeColor = System.Drawing.Color.Black
		Me.lb_created.Location = New System.Drawing.Point(6, 56)
		Me.lb_created.Name = "lb_created"
		Me.lb_created.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lb_created.Size = New System.Drawing.Size(76, 20)
		Me.lb_created.TabIndex = 18
		Me.lb_created.Text = "created"
		Me.lb_created.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbDate
		'
		Me.lbDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.lbDate.Location = New System.Drawing.Point(86, 56)
		Me.lbDate.Name = "lbDate"
		Me.lbDate.Size = New System.Drawing.Size(157, 20)
		Me.lbDate.TabIndex = 17
		Me.lbDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lb_tested
		'
		Me.lb_tested.BackColor = System.Drawing.Color.Transparent
		Me.lb_tested.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_tested.ForeColor = System.Drawing.Color.Black
		Me.lb_tested.Location = New System.Drawing.Point(6, 12)
		Me.lb_tested.Name = "lb_tested"
		Me.lb_tested.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lb_tested.Size = New System.Drawing.Size(76, 20)
		Me.lb_tested.TabIndex = 14
		Me.lb_tested.Text = "tested by"
		Me.lb_tested.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'fr_Info
		'
		Me.fr_Info.BackColor = System.Drawing.SystemColors.Control
		Me.fr_Info.Controls.Add(Me.pnlComment)
		Me.fr_Info.Controls.Add(Me.pnlProd_5)
		Me.fr_Info.Controls.Add(Me.ProdLabel_10)
		Me.fr_Info.Controls.Add(Me.ProdLabel_5)
		Me.fr_Info.Controls.Add(Me.pnlProd_4)
		Me.fr_Info.Controls.Add(Me.ProdLabel_4)
		Me.fr_Info.Controls.Add(Me.pnlProd_3)
		Me.fr_Info.Controls.Add(Me.ProdLabel_3)
		Me.fr_Info.Controls.Add(Me.pnlProd_2)
		Me.fr_Info.Controls.Add(Me.ProdLabel_2)
		Me.fr_Info.Controls.Add(Me.pnlProd_1)
		Me.fr_Info.Controls.Add(Me.ProdLabel_1)
		Me.fr_Info.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_Info.Location = New System.Drawing.Point(6, 129)
		Me.fr_Info.Name = "fr_Info"
		Me.fr_Info.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fr_Info.Size = New System.Drawing.Size(597, 256)
		Me.fr_Info.TabIndex = 20
		Me.fr_Info.TabStop = False
		'
		'pnlComment
		'
		Me.pnlComment.BackColor = System.Drawing.Color.White
		Me.pnlComment.Controls.Add(Me.ProdText_comment)
		Me.pnlComment.Location = New System.Drawing.Point(86, 122)
		Me.pnlComment.Name = "pnlComment"
		Me.pnlComment.Size = New System.Drawing.Size(501, 128)
		Me.pnlComment.TabIndex = 28
		'
		'ProdText_comment
		'
		Me.ProdText_comment.AcceptsReturn = True
		Me.ProdText_comment.BackColor = System.Drawing.Color.White
		Me.ProdText_comment.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.ProdText_comment.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ProdText_comment.ForeColor = System.Drawing.Color.Black
		Me.ProdText_comment.Location = New System.Drawing.Point(5, 3)
		Me.ProdText_comment.MaxLength = 1008
		Me.ProdText_comment.Multiline = True
		Me.ProdText_comment.Name = "ProdText_comment"
		Me.ProdText_comment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProdText_comment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.ProdText_comment.Size = New System.Drawing.Size(492, 122)
		Me.ProdText_comment.TabIndex = 19
		Me.ProdText_comment.WordWrap = False
		'
		'pnlProd_5
		'
		Me.pnlProd_5.BackColor = System.Drawing.Color.White
		Me.pnlProd_5.Controls.Add(Me.ProdText_5)
		Me.pnlProd_5.Location = New System.Drawing.Point(86, 100)
		Me.pnlProd_5.Name = "pnlProd_5"
		Me.pnlProd_5.Size = New System.Drawing.Size(423, 20)
		Me.pnlProd_5.TabIndex = 27
		'
		'ProdText_5
		'
		Me.ProdText_5.BackColor = System.Drawing.Color.White
		Me.ProdText_5.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.ProdText_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ProdText_5.ForeColor = System.Drawing.Color.Black
		Me.ProdText_5.Location = New System.Drawing.Point(5, 3)
		Me.ProdText_5.MaxLength = 126
		Me.ProdText_5.Name = "ProdText_5"
		Me.ProdText_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProdText_5.Size = New System.Drawing.Size(414, 13)
		Me.ProdText_5.TabIndex = 4
		'
		'ProdLabel_10
		'
		Me.ProdLabel_10.BackColor = System.Drawing.Color.Transparent
		Me.ProdLabel_10.Cursor = System.Windows.Forms.Cursors.Default
		Me.ProdLabel_10.ForeColor = System.Drawing.Color.Black
		Me.ProdLabel_10.Location = New System.Drawing.Point(6, 122)
		Me.ProdLabel_10.Name = "ProdLabel_10"
		Me.ProdLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProdLabel_10.Size = New System.Drawing.Size(76, 20)
		Me.ProdLabel_10.TabIndex = 24
		Me.ProdLabel_10.Text = "comment"
		Me.ProdLabel_10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ProdLabel_5
		'
		Me.ProdLabel_5.BackColor = System.Drawing.Color.Transparent
		Me.ProdLabel_5.Cursor = System.Windows.Forms.Cursors.Default
		Me.ProdLabel_5.ForeColor = System.Drawing.Color.Black
		Me.ProdLabel_5.Location = New System.Drawing.Point(6, 100)
		Me.ProdLabel_5.Name = "ProdLabel_5"
		Me.ProdLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProdLabel_5.Size = New System.Drawing.Size(76, 20)
		Me.ProdLabel_5.TabIndex = 6
		Me.ProdLabel_5.Text = "median"
		Me.ProdLabel_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'pnlProd_4
		'
		Me.pnlProd_4.BackColor = System.Drawing.Color.White
		Me.pnlProd_4.Controls.Add(Me.ProdText_4)
		Me.pnlProd_4.Location = New System.Drawing.Point(86, 78)
		Me.pnlProd_4.Name = "pnlProd_4"
		Me.pnlProd_4.Size = New System.Drawing.Size(423, 20)
		Me.pnlProd_4.TabIndex = 26
		'
		'ProdText_4
		'
		Me.ProdText_4.BackColor = System.Drawing.Color.White
		Me.ProdText_4.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.ProdText_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ProdText_4.ForeColor = System.Drawing.Color.Black
		Me.ProdText_4.Location = New System.Drawing.Point(5, 3)
		Me.ProdText_4.MaxLength = 126
		Me.ProdText_4.Name = "ProdText_4"
		Me.ProdText_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProdText_4.Size = New System.Drawing.Size(414, 13)
		Me.ProdText_4.TabIndex = 3
		'
		'ProdLabel_4
		'
		Me.ProdLabel_4.BackColor = System.Drawing.Color.Transparent
		Me.ProdLabel_4.Cursor = System.Windows.Forms.Cursors.Default
		Me.ProdLabel_4.ForeColor = System.Drawing.Color.Black
		Me.ProdLabel_4.Location = New System.Drawing.Point(6, 78)
		Me.ProdLabel_4.Name = "ProdLabel_4"
		Me.ProdLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProdLabel_4.Size = New System.Drawing.Size(76, 20)
		Me.ProdLabel_4.TabIndex = 7
		Me.ProdLabel_4.Text = "preparation"
		Me.ProdLabel_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'pnlProd_3
		'
		Me.pnlProd_3.BackColor = System.Drawing.Color.White
		Me.pnlProd_3.Controls.Add(Me.ProdText_3)
		Me.pnlProd_3.Location = New System.Drawing.Point(86, 56)
		Me.pnlProd_3.Name = "pnlProd_3"
		Me.pnlProd_3.Size = New System.Drawing.Size(423, 20)
		Me.pnlProd_3.TabIndex = 25
		'
		'ProdText_3
		'
		Me.ProdText_3.BackColor = System.Drawing.Color.White
		Me.ProdText_3.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.ProdText_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ProdText_3.ForeColor = System.Drawing.Color.Black
		Me.ProdText_3.Location = New System.Drawing.Point(5, 3)
		Me.ProdText_3.MaxLength = 126
		Me.ProdText_3.Name = "ProdText_3"
		Me.ProdText_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProdText_3.Size = New System.Drawing.Size(414, 13)
		Me.ProdText_3.TabIndex = 2
		'
		'ProdLabel_3
		'
		Me.ProdLabel_3.BackColor = System.Drawing.Color.Transparent
		Me.ProdLabel_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.ProdLabel_3.ForeColor = System.Drawing.Color.Black
		Me.ProdLabel_3.Location = New System.Drawing.Point(6, 56)
		Me.ProdLabel_3.Name = "ProdLabel_3"
		Me.ProdLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProdLabel_3.Size = New System.Drawing.Size(76, 20)
		Me.ProdLabel_3.TabIndex = 8
		Me.ProdLabel_3.Text = "origin"
		Me.ProdLabel_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'pnlProd_2
		'
		Me.pnlProd_2.BackColor = System.Drawing.Color.White
		Me.pnlProd_2.Controls.Add(Me.ProdText_2)
		Me.pnlProd_2.Location = New System.Drawing.Point(86, 34)
		Me.pnlProd_2.Name = "pnlProd_2"
		Me.pnlProd_2.Size = New System.Drawing.Size(423, 20)
		Me.pnlProd_2.TabIndex = 24
		'
		'ProdText_2
		'
		Me.ProdText_2.BackColor = System.Drawing.Color.White
		Me.ProdText_2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.ProdText_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ProdText_2.ForeColor = System.Drawing.Color.Black
		Me.ProdText_2.Location = New System.Drawing.Point(5, 3)
		Me.ProdText_2.MaxLength = 126
		Me.ProdText_2.Name = "ProdText_2"
		Me.ProdText_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProdText_2.Size = New System.Drawing.Size(414, 13)
		Me.ProdText_2.TabIndex = 1
		'
		'ProdLabel_2
		'
		Me.ProdLabel_2.BackColor = System.Drawing.Color.Transparent
		Me.ProdLabel_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.ProdLabel_2.ForeColor = System.Drawing.Color.Black
		Me.ProdLabel_2.Location = New System.Drawing.Point(6, 34)
		Me.ProdLabel_2.Name = "ProdLabel_2"
		Me.ProdLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProdLabel_2.Size = New System.Drawing.Size(76, 20)
		Me.ProdLabel_2.TabIndex = 9
		Me.ProdLabel_2.Text = "reason"
		Me.ProdLabel_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'pnlProd_1
		'
		Me.pnlProd_1.BackColor = System.Drawing.Color.White
		Me.pnlProd_1.Controls.Add(Me.ProdText_1)
		Me.pnlProd_1.Location = New System.Drawing.Point(86, 12)
		Me.pnlProd_1.Name = "pnlProd_1"
		Me.pnlProd_1.Size = New System.Drawing.Size(423, 20)
		Me.pnlProd_1.TabIndex = 23
		'
		'ProdText_1
		'
		Me.ProdText_1.BackColor = System.Drawing.Color.White
		Me.ProdText_1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.ProdText_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ProdText_1.ForeColor = System.Drawing.Color.Black
		Me.ProdText_1.Location = New System.Drawing.Point(5, 3)
		Me.ProdText_1.MaxLength = 126
		Me.ProdText_1.Name = "ProdText_1"
		Me.ProdText_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProdText_1.Size = New System.Drawing.Size(414, 13)
		Me.ProdText_1.TabIndex = 0
		'
		'ProdLabel_1
		'
		Me.ProdLabel_1.BackColor = System.Drawing.Color.Transparent
		Me.ProdLabel_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.ProdLabel_1.ForeColor = System.Drawing.Color.Black
		Me.ProdLabel_1.Location = New System.Drawing.Point(6, 12)
		Me.ProdLabel_1.Name = "ProdLabel_1"
		Me.ProdLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProdLabel_1.Size = New System.Drawing.Size(76, 20)
		Me.ProdLabel_1.TabIndex = 14
		Me.ProdLabel_1.Text = "customer"
		Me.ProdLabel_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'fr_Product
		'
		Me.fr_Product.BackColor = System.Drawing.SystemColors.Control
		Me.fr_Product.Controls.Add(Me.pnlProd_0)
		Me.fr_Product.Controls.Add(Me.ProdLabel_0)
		Me.fr_Product.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_Product.Location = New System.Drawing.Point(6, 3)
		Me.fr_Product.Name = "fr_Product"
		Me.fr_Product.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fr_Product.Size = New System.Drawing.Size(597, 38)
		Me.fr_Product.TabIndex = 19
		Me.fr_Product.TabStop = False
		'
		'pnlProd_0
		'
		Me.pnlProd_0.BackColor = System.Drawing.Color.White
		Me.pnlProd_0.Controls.Add(Me.ProdText_0)
		Me.pnlProd_0.Location = New System.Drawing.Point(86, 12)
		Me.pnlProd_0.Name = "pnlProd_0"
		Me.pnlProd_0.Size = New System.Drawing.Size(423, 20)
		Me.pnlProd_0.TabIndex = 22
		'
		'ProdText_0
		'
		Me.ProdText_0.BackColor = System.Drawing.Color.White
		Me.ProdText_0.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.ProdText_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ProdText_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ProdText_0.ForeColor = System.Drawing.Color.Black
		Me.ProdText_0.Location = New System.Drawing.Point(5, 3)
		Me.ProdText_0.MaxLength = 126
		Me.ProdText_0.Name = "ProdText_0"
		Me.ProdText_0.Size = New System.Drawing.Size(414, 13)
		Me.ProdText_0.TabIndex = 5
		Me.ProdText_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'ProdLabel_0
		'
		Me.ProdLabel_0.BackColor = System.Drawing.Color.Transparent
		Me.ProdLabel_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.ProdLabel_0.ForeColor = System.Drawing.Color.Black
		Me.ProdLabel_0.Location = New System.Drawing.Point(6, 12)
		Me.ProdLabel_0.Name = "ProdLabel_0"
		Me.ProdLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProdLabel_0.Size = New System.Drawing.Size(76, 20)
		Me.ProdLabel_0.TabIndex = 11
		Me.ProdLabel_0.Text = "product"
		Me.ProdLabel_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TabTable
		'
		Me.TabTable.BackColor = System.Drawing.SystemColors.Control
		Me.TabTable.Controls.Add(Me.fgTable)
		Me.TabTable.Controls.Add(Me.pnlTable)
		Me.TabTable.Location = New System.Drawing.Point(4, 30)
		Me.TabTable.Name = "TabTable"
		Me.TabTable.Padding = New System.Windows.Forms.Padding(3)
		Me.TabTable.Size = New System.Drawing.Size(852, 390)
		Me.TabTable.TabIndex = 0
		Me.TabTable.Text = "        Table        "
		'
		'fgTable
		'
		Me.fgTable.AllowUserToAddRows = False
		Me.fgTable.AllowUserToDeleteRows = False
		Me.fgTable.AllowUserToResizeColumns = False
		Me.fgTable.AllowUserToResizeRows = False
		Me.fgTable.BackgroundColor = System.Drawing.SystemColors.Control
		Me.fgTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.fgTable.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.fgTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.fgTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.fgTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfgCurve, Me.cfgCheck, Me.cfgTest, Me.cfgSerie, Me.cfgConc, Me.cfgPm, Me.cfgdPdt, Me.cfgTv, Me.cfgIE, Me.cfgXPar, Me.cfgComment})
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fgTable.DefaultCellStyle = DataGridViewCellStyle3
		Me.fgTable.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
		Me.fgTable.GridColor = System.Drawing.SystemColors.Control
		Me.fgTable.Location = New System.Drawing.Point(6, 4)
		Me.fgTable.MultiSelect = False
		Me.fgTable.Name = "fgTable"
		DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.fgTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
		Me.fgTable.RowHeadersVisible = False
		Me.fgTable.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
		DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
		DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.White
		DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
		Me.fgTable.RowsDefaultCellStyle = DataGridViewCellStyle9
		Me.fgTable.RowTemplate.Height = 20
		Me.fgTable.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.fgTable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.fgTable.ShowCellErrors = False
		Me.fgTable.ShowCellToolTips = False
		Me.fgTable.ShowEditingIcon = False
		Me.fgTable.ShowRowErrors = False
		Me.fgTable.Size = New System.Drawing.Size(836, 360)
		Me.fgTable.TabIndex = 133
		Me.fgTable.Visible = False
		'
		'cfgCurve
		'
		Me.cfgCurve.Frozen = True
		Me.cfgCurve.HeaderText = "curve"
		Me.cfgCurve.Name = "cfgCurve"
		Me.cfgCurve.ReadOnly = True
		Me.cfgCurve.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgCurve.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgCurve.Width = 40
		'
		'cfgCheck
		'
		Me.cfgCheck.Frozen = True
		Me.cfgCheck.HeaderText = "ok"
		Me.cfgCheck.Name = "cfgCheck"
		Me.cfgCheck.ReadOnly = True
		Me.cfgCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgCheck.Width = 40
		'
		'cfgTest
		'
		Me.cfgTest.Frozen = True
		Me.cfgTest.HeaderText = "test  "
		Me.cfgTest.Name = "cfgTest"
		Me.cfgTest.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgTest.Width = 52
		'
		'cfgSerie
		'
		Me.cfgSerie.Frozen = True
		Me.cfgSerie.HeaderText = "series  "
		Me.cfgSerie.Name = "cfgSerie"
		Me.cfgSerie.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgSerie.Width = 52
		'
		'cfgConc
		'
		Me.cfgConc.Frozen = True
		Me.cfgConc.HeaderText = "conc.  "
		Me.cfgConc.Name = "cfgConc"
		Me.cfgConc.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgConc.Width = 67
		'
		'cfgPm
		'
		Me.cfgPm.Frozen = True
		Me.cfgPm.HeaderText = "Pm  "
		Me.cfgPm.Name = "cfgPm"
		Me.cfgPm.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgPm.Width = 67
		'
		'cfgdPdt
		'
		Me.cfgdPdt.Frozen = True
		Me.cfgdPdt.HeaderText = "dP/dt  "
		Me.cfgdPdt.Name = "cfgdPdt"
		Me.cfgdPdt.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgdPdt.Width = 67
		'
		'cfgTv
		'
		Me.cfgTv.Frozen = True
		Me.cfgTv.HeaderText = "tv  "
		Me.cfgTv.Name = "cfgTv"
		Me.cfgTv.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgTv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgTv.Width = 67
		'
		'cfgIE
		'
		Me.cfgIE.Frozen = True
		Me.cfgIE.HeaderText = "IE  "
		Me.cfgIE.Name = "cfgIE"
		Me.cfgIE.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgIE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgIE.Width = 67
		'
		'cfgXPar
		'
		Me.cfgXPar.Frozen = True
		Me.cfgXPar.HeaderText = ""
		Me.cfgXPar.Name = "cfgXPar"
		Me.cfgXPar.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgXPar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgXPar.Width = 67
		'
		'cfgComment
		'
		Me.cfgComment.Frozen = True
		Me.cfgComment.HeaderText = "  comment"
		Me.cfgComment.Name = "cfgComment"
		Me.cfgComment.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgComment.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgComment.Width = 200
		'
		'pnlTable
		'
		Me.pnlTable.Controls.Add(Me.lbF10)
		Me.pnlTable.Controls.Add(Me.lbF9)
		Me.pnlTable.Controls.Add(Me.lbF8)
		Me.pnlTable.Controls.Add(Me.lbF7)
		Me.pnlTable.Controls.Add(Me.lbF6)
		Me.pnlTable.Controls.Add(Me.lbF5)
		Me.pnlTable.Controls.Add(Me.lbF4)
		Me.pnlTable.Location = New System.Drawing.Point(6, 364)
		Me.pnlTable.Name = "pnlTable"
		Me.pnlTable.Size = New System.Drawing.Size(836, 23)
		Me.pnlTable.TabIndex = 134
		'
		'lbF10
		'
		Me.lbF10.BackColor = System.Drawing.Color.Transparent
		Me.lbF10.Location = New System.Drawing.Point(594, 1)
		Me.lbF10.Name = "lbF10"
		Me.lbF10.Size = New System.Drawing.Size(61, 16)
		Me.lbF10.TabIndex = 24
		Me.lbF10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbF9
		'
		Me.lbF9.BackColor = System.Drawing.Color.Transparent
		Me.lbF9.Location = New System.Drawing.Point(527, 1)
		Me.lbF9.Name = "lbF9"
		Me.lbF9.Size = New System.Drawing.Size(61, 16)
		Me.lbF9.TabIndex = 23
		Me.lbF9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbF8
		'
		Me.lbF8.BackColor = System.Drawing.Color.Transparent
		Me.lbF8.Location = New System.Drawing.Point(460, 1)
		Me.lbF8.Name = "lbF8"
		Me.lbF8.Size = New System.Drawing.Size(61, 16)
		Me.lbF8.TabIndex = 22
		Me.lbF8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbF7
		'
		Me.lbF7.BackColor = System.Drawing.Color.Transparent
		Me.lbF7.Location = New System.Drawing.Point(393, 1)
		Me.lbF7.Name = "lbF7"
		Me.lbF7.Size = New System.Drawing.Size(61, 16)
		Me.lbF7.TabIndex = 21
		Me.lbF7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbF6
		'
		Me.lbF6.BackColor = System.Drawing.Color.Transparent
		Me.lbF6.Location = New System.Drawing.Point(326, 1)
		Me.lbF6.Name = "lbF6"
		Me.lbF6.Size = New System.Drawing.Size(61, 16)
		Me.lbF6.TabIndex = 20
		Me.lbF6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbF5
		'
		Me.lbF5.BackColor = System.Drawing.Color.Transparent
		Me.lbF5.Location = New System.Drawing.Point(259, 1)
		Me.lbF5.Name = "lbF5"
		Me.lbF5.Size = New System.Drawing.Size(61, 16)
		Me.lbF5.TabIndex = 19
		Me.lbF5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbF4
		'
		Me.lbF4.BackColor = System.Drawing.Color.Transparent
		Me.lbF4.Location = New System.Drawing.Point(192, 1)
		Me.lbF4.Name = "lbF4"
		Me.lbF4.Size = New System.Drawing.Size(61, 16)
		Me.lbF4.TabIndex = 18
		Me.lbF4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TabCurve
		'
		Me.TabCurve.BackColor = System.Drawing.SystemColors.Control
		Me.TabCurve.Controls.Add(Me.Chk_dPdt)
		Me.TabCurve.Controls.Add(Me.lb_TestNo)
		Me.TabCurve.Controls.Add(Me.pnlCmdCurve_PN)
		Me.TabCurve.Controls.Add(Me.fgEval)
		Me.TabCurve.Controls.Add(Me.pnlCmdCurve)
		Me.TabCurve.Controls.Add(Me.lbXY_Cu)
		Me.TabCurve.Controls.Add(Me.CuField)
		Me.TabCurve.Location = New System.Drawing.Point(4, 30)
		Me.TabCurve.Name = "TabCurve"
		Me.TabCurve.Size = New System.Drawing.Size(852, 390)
		Me.TabCurve.TabIndex = 5
		Me.TabCurve.Text = "        Curve        "
		'
		'Chk_dPdt
		'
		Me.Chk_dPdt.Location = New System.Drawing.Point(618, 338)
		Me.Chk_dPdt.Name = "Chk_dPdt"
		Me.Chk_dPdt.Size = New System.Drawing.Size(210, 20)
		Me.Chk_dPdt.TabIndex = 158
		Me.Chk_dPdt.Text = "show dP/dt"
		Me.Chk_dPdt.UseVisualStyleBackColor = True
		'
		'lb_TestNo
		'
		Me.lb_TestNo.Location = New System.Drawing.Point(596, 60)
		Me.lb_TestNo.Name = "lb_TestNo"
		Me.lb_TestNo.Size = New System.Drawing.Size(246, 20)
		Me.lb_TestNo.TabIndex = 157
		Me.lb_TestNo.Text = "Test:   1"
		Me.lb_TestNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'pnlCmdCurve_PN
		'
		Me.pnlCmdCurve_PN.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
		Me.pnlCmdCurve_PN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.pnlCmdCurve_PN.Controls.Add(Me.cmdNextCurve)
		Me.pnlCmdCurve_PN.Controls.Add(Me.cmdPreviousCurve)
		Me.pnlCmdCurve_PN.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlCmdCurve_PN.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlCmdCurve_PN.Location = New System.Drawing.Point(814, 3)
		Me.pnlCmdCurve_PN.Name = "pnlCmdCurve_PN"
		Me.pnlCmdCurve_PN.Size = New System.Drawing.Size(28, 48)
		Me.pnlCmdCurve_PN.TabIndex = 156
		'
		'fgEval
		'
		Me.fgEval.AllowUserToAddRows = False
		Me.fgEval.AllowUserToDeleteRows = False
		Me.fgEval.AllowUserToResizeColumns = False
		Me.fgEval.AllowUserToResizeRows = False
		Me.fgEval.BackgroundColor = System.Drawing.SystemColors.Control
		Me.fgEval.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.fgEval.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
		Me.fgEval.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.fgEval.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfgE0, Me.cfgE1, Me.cfgE2, Me.cfgE3, Me.cfgE4})
		DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Silver
		DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fgEval.DefaultCellStyle = DataGridViewCellStyle6
		Me.fgEval.GridColor = System.Drawing.SystemColors.Control
		Me.fgEval.Location = New System.Drawing.Point(596, 89)
		Me.fgEval.Name = "fgEval"
		Me.fgEval.RowHeadersVisible = False
		Me.fgEval.RowHeadersWidth = 24
		Me.fgEval.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.fgEval.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.fgEval.Size = New System.Drawing.Size(246, 231)
		Me.fgEval.TabIndex = 155
		Me.fgEval.Visible = False
		'
		'cfgE0
		'
		Me.cfgE0.Frozen = True
		Me.cfgE0.HeaderText = ""
		Me.cfgE0.Name = "cfgE0"
		Me.cfgE0.ReadOnly = True
		Me.cfgE0.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgE0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgE0.Width = 52
		'
		'cfgE1
		'
		Me.cfgE1.Frozen = True
		Me.cfgE1.HeaderText = "( 1 )"
		Me.cfgE1.Name = "cfgE1"
		Me.cfgE1.ReadOnly = True
		Me.cfgE1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgE1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgE1.Width = 48
		'
		'cfgE2
		'
		Me.cfgE2.Frozen = True
		Me.cfgE2.HeaderText = "( 2 )"
		Me.cfgE2.Name = "cfgE2"
		Me.cfgE2.ReadOnly = True
		Me.cfgE2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgE2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgE2.Width = 48
		'
		'cfgE3
		'
		Me.cfgE3.Frozen = True
		Me.cfgE3.HeaderText = "result"
		Me.cfgE3.Name = "cfgE3"
		Me.cfgE3.ReadOnly = True
		Me.cfgE3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgE3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgE3.Width = 48
		'
		'cfgE4
		'
		Me.cfgE4.Frozen = True
		Me.cfgE4.HeaderText = ""
		Me.cfgE4.Name = "cfgE4"
		Me.cfgE4.ReadOnly = True
		Me.cfgE4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgE4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgE4.Width = 48
		'
		'pnlCmdCurve
		'
		Me.pnlCmdCurve.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.pnlCmdCurve.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.pnlCmdCurve.Controls.Add(Me.cmdEval_M)
		Me.pnlCmdCurve.Controls.Add(Me.cmdEval_B)
		Me.pnlCmdCurve.Controls.Add(Me.cmdEval_2)
		Me.pnlCmdCurve.Controls.Add(Me.cmdEval_1)
		Me.pnlCmdCurve.Controls.Add(Me.lblEval_M)
		Me.pnlCmdCurve.Controls.Add(Me.lblEval_B)
		Me.pnlCmdCurve.Controls.Add(Me.lblEval_1)
		Me.pnlCmdCurve.Controls.Add(Me.lblEval_2)
		Me.pnlCmdCurve.Controls.Add(Me.cmdPart)
		Me.pnlCmdCurve.Controls.Add(Me.cmdOver)
		Me.pnlCmdCurve.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlCmdCurve.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlCmdCurve.Location = New System.Drawing.Point(596, 3)
		Me.pnlCmdCurve.Name = "pnlCmdCurve"
		Me.pnlCmdCurve.Size = New System.Drawing.Size(216, 48)
		Me.pnlCmdCurve.TabIndex = 152
		'
		'lblEval_M
		'
		Me.lblEval_M.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEval_M.ForeColor = System.Drawing.Color.Gray
		Me.lblEval_M.Image = CType(resources.GetObject("lblEval_M.Image"), System.Drawing.Image)
		Me.lblEval_M.Location = New System.Drawing.Point(170, 2)
		Me.lblEval_M.Name = "lblEval_M"
		Me.lblEval_M.Size = New System.Drawing.Size(40, 40)
		Me.lblEval_M.TabIndex = 176
		Me.lblEval_M.Text = "M"
		Me.lblEval_M.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lblEval_M.Visible = False
		'
		'lblEval_B
		'
		Me.lblEval_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEval_B.ForeColor = System.Drawing.Color.Green
		Me.lblEval_B.Image = CType(resources.GetObject("lblEval_B.Image"), System.Drawing.Image)
		Me.lblEval_B.Location = New System.Drawing.Point(130, 2)
		Me.lblEval_B.Name = "lblEval_B"
		Me.lblEval_B.Size = New System.Drawing.Size(40, 40)
		Me.lblEval_B.TabIndex = 175
		Me.lblEval_B.Text = "B"
		Me.lblEval_B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lblEval_B.Visible = False
		'
		'lblEval_1
		'
		Me.lblEval_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEval_1.ForeColor = System.Drawing.Color.Red
		Me.lblEval_1.Image = CType(resources.GetObject("lblEval_1.Image"), System.Drawing.Image)
		Me.lblEval_1.Location = New System.Drawing.Point(50, 2)
		Me.lblEval_1.Name = "lblEval_1"
		Me.lblEval_1.Size = New System.Drawing.Size(40, 40)
		Me.lblEval_1.TabIndex = 174
		Me.lblEval_1.Text = "1"
		Me.lblEval_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lblEval_1.Visible = False
		'
		'lblEval_2
		'
		Me.lblEval_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEval_2.ForeColor = System.Drawing.Color.Blue
		Me.lblEval_2.Image = CType(resources.GetObject("lblEval_2.Image"), System.Drawing.Image)
		Me.lblEval_2.Location = New System.Drawing.Point(90, 2)
		Me.lblEval_2.Name = "lblEval_2"
		Me.lblEval_2.Size = New System.Drawing.Size(40, 40)
		Me.lblEval_2.TabIndex = 173
		Me.lblEval_2.Text = "2"
		Me.lblEval_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lblEval_2.Visible = False
		'
		'lbXY_Cu
		'
		Me.lbXY_Cu.AutoSize = True
		Me.lbXY_Cu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lbXY_Cu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lbXY_Cu.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbXY_Cu.ForeColor = System.Drawing.Color.Black
		Me.lbXY_Cu.Location = New System.Drawing.Point(256, 191)
		Me.lbXY_Cu.Name = "lbXY_Cu"
		Me.lbXY_Cu.Size = New System.Drawing.Size(12, 15)
		Me.lbXY_Cu.TabIndex = 144
		Me.lbXY_Cu.Text = "-"
		Me.lbXY_Cu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lbXY_Cu.Visible = False
		'
		'CuField
		'
		Me.CuField.BackColor = System.Drawing.SystemColors.Control
		Me.CuField.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.CuField.Cursor = System.Windows.Forms.Cursors.Default
		Me.CuField.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CuField.Location = New System.Drawing.Point(4, 4)
		Me.CuField.Name = "CuField"
		Me.CuField.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CuField.Size = New System.Drawing.Size(586, 384)
		Me.CuField.TabIndex = 1
		Me.CuField.TabStop = False
		'
		'TabGraph
		'
		Me.TabGraph.BackColor = System.Drawing.SystemColors.Control
		Me.TabGraph.Controls.Add(Me.GrField1)
		Me.TabGraph.Controls.Add(Me.GrField0)
		Me.TabGraph.Location = New System.Drawing.Point(4, 30)
		Me.TabGraph.Name = "TabGraph"
		Me.TabGraph.Padding = New System.Windows.Forms.Padding(3)
		Me.TabGraph.Size = New System.Drawing.Size(852, 390)
		Me.TabGraph.TabIndex = 1
		Me.TabGraph.Text = "        Graph        "
		'
		'GrField1
		'
		Me.GrField1.BackColor = System.Drawing.SystemColors.Control
		Me.GrField1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.GrField1.Cursor = System.Windows.Forms.Cursors.Default
		Me.GrField1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.GrField1.Location = New System.Drawing.Point(424, 4)
		Me.GrField1.Name = "GrField1"
		Me.GrField1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GrField1.Size = New System.Drawing.Size(418, 384)
		Me.GrField1.TabIndex = 1
		Me.GrField1.TabStop = False
		'
		'GrField0
		'
		Me.GrField0.BackColor = System.Drawing.SystemColors.Control
		Me.GrField0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.GrField0.Cursor = System.Windows.Forms.Cursors.Default
		Me.GrField0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.GrField0.Location = New System.Drawing.Point(4, 4)
		Me.GrField0.Name = "GrField0"
		Me.GrField0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GrField0.Size = New System.Drawing.Size(418, 384)
		Me.GrField0.TabIndex = 0
		Me.GrField0.TabStop = False
		'
		'TabAudit
		'
		Me.TabAudit.BackColor = System.Drawing.SystemColors.Control
		Me.TabAudit.Controls.Add(Me.fgUsers)
		Me.TabAudit.Controls.Add(Me.fgAudit)
		Me.TabAudit.Location = New System.Drawing.Point(4, 30)
		Me.TabAudit.Name = "TabAudit"
		Me.TabAudit.Size = New System.Drawing.Size(852, 390)
		Me.TabAudit.TabIndex = 4
		Me.TabAudit.Text = "        Audit        "
		'
		'fgUsers
		'
		Me.fgUsers.AllowUserToAddRows = False
		Me.fgUsers.AllowUserToDeleteRows = False
		Me.fgUsers.AllowUserToResizeColumns = False
		Me.fgUsers.AllowUserToResizeRows = False
		Me.fgUsers.BackgroundColor = System.Drawing.SystemColors.Control
		Me.fgUsers.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.fgUsers.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
		DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.fgUsers.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
		Me.fgUsers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.fgUsers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfgU0, Me.cfgU1, Me.cfgU2})
		DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fgUsers.DefaultCellStyle = DataGridViewCellStyle7
		Me.fgUsers.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
		Me.fgUsers.GridColor = System.Drawing.SystemColors.Control
		Me.fgUsers.Location = New System.Drawing.Point(6, 243)
		Me.fgUsers.MultiSelect = False
		Me.fgUsers.Name = "fgUsers"
		Me.fgUsers.RowHeadersVisible = False
		Me.fgUsers.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
		DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
		DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.White
		DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
		Me.fgUsers.RowsDefaultCellStyle = DataGridViewCellStyle10
		Me.fgUsers.RowTemplate.Height = 20
		Me.fgUsers.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.fgUsers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.fgUsers.ShowCellErrors = False
		Me.fgUsers.ShowCellToolTips = False
		Me.fgUsers.ShowEditingIcon = False
		Me.fgUsers.ShowRowErrors = False
		Me.fgUsers.Size = New System.Drawing.Size(325, 147)
		Me.fgUsers.TabIndex = 134
		Me.fgUsers.TabStop = False
		'
		'cfgU0
		'
		DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.ControlDark
		DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.Menu
		DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.ControlDark
		DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.Menu
		Me.cfgU0.DefaultCellStyle = DataGridViewCellStyle11
		Me.cfgU0.Frozen = True
		Me.cfgU0.HeaderText = "username"
		Me.cfgU0.Name = "cfgU0"
		Me.cfgU0.ReadOnly = True
		Me.cfgU0.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgU0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgU0.Width = 75
		'
		'cfgU1
		'
		Me.cfgU1.Frozen = True
		Me.cfgU1.HeaderText = "signature"
		Me.cfgU1.Name = "cfgU1"
		Me.cfgU1.ReadOnly = True
		Me.cfgU1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgU1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgU1.Width = 150
		'
		'cfgU2
		'
		Me.cfgU2.Frozen = True
		Me.cfgU2.HeaderText = "authorization"
		Me.cfgU2.Name = "cfgU2"
		Me.cfgU2.ReadOnly = True
		Me.cfgU2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgU2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'fgAudit
		'
		Me.fgAudit.AllowUserToAddRows = False
		Me.fgAudit.AllowUserToDeleteRows = False
		Me.fgAudit.AllowUserToResizeColumns = False
		Me.fgAudit.AllowUserToResizeRows = False
		Me.fgAudit.BackgroundColor = System.Drawing.SystemColors.Control
		Me.fgAudit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.fgAudit.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
		DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.fgAudit.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
		Me.fgAudit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.fgAudit.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfgAudit_0, Me.cfgAudit_1, Me.cfgAudit_2, Me.cfgAudit_3, Me.cfgAudit_4, Me.cfgAudit_5})
		DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fgAudit.DefaultCellStyle = DataGridViewCellStyle14
		Me.fgAudit.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
		Me.fgAudit.GridColor = System.Drawing.SystemColors.Control
		Me.fgAudit.Location = New System.Drawing.Point(6, 4)
		Me.fgAudit.MultiSelect = False
		Me.fgAudit.Name = "fgAudit"
		Me.fgAudit.RowHeadersVisible = False
		Me.fgAudit.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
		DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle18.BackColor = System.Drawing.Color.White
		DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.White
		DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Black
		Me.fgAudit.RowsDefaultCellStyle = DataGridViewCellStyle18
		Me.fgAudit.RowTemplate.Height = 20
		Me.fgAudit.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.fgAudit.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.fgAudit.ShowCellErrors = False
		Me.fgAudit.ShowCellToolTips = False
		Me.fgAudit.ShowEditingIcon = False
		Me.fgAudit.ShowRowErrors = False
		Me.fgAudit.Size = New System.Drawing.Size(836, 233)
		Me.fgAudit.TabIndex = 133
		'
		'cfgAudit_0
		'
		DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.ControlDark
		DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.Menu
		DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.ControlDark
		DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.Menu
		Me.cfgAudit_0.DefaultCellStyle = DataGridViewCellStyle19
		Me.cfgAudit_0.Frozen = True
		Me.cfgAudit_0.HeaderText = "no"
		Me.cfgAudit_0.Name = "cfgAudit_0"
		Me.cfgAudit_0.ReadOnly = True
		Me.cfgAudit_0.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgAudit_0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgAudit_0.Width = 40
		'
		'cfgAudit_1
		'
		Me.cfgAudit_1.Frozen = True
		Me.cfgAudit_1.HeaderText = "date"
		Me.cfgAudit_1.Name = "cfgAudit_1"
		Me.cfgAudit_1.ReadOnly = True
		Me.cfgAudit_1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgAudit_1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgAudit_1.Width = 80
		'
		'cfgAudit_2
		'
		Me.cfgAudit_2.Frozen = True
		Me.cfgAudit_2.HeaderText = "time"
		Me.cfgAudit_2.Name = "cfgAudit_2"
		Me.cfgAudit_2.ReadOnly = True
		Me.cfgAudit_2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgAudit_2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgAudit_2.Width = 60
		'
		'cfgAudit_3
		'
		DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		Me.cfgAudit_3.DefaultCellStyle = DataGridViewCellStyle16
		Me.cfgAudit_3.Frozen = True
		Me.cfgAudit_3.HeaderText = " cause"
		Me.cfgAudit_3.Name = "cfgAudit_3"
		Me.cfgAudit_3.ReadOnly = True
		Me.cfgAudit_3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgAudit_3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgAudit_3.Width = 80
		'
		'cfgAudit_4
		'
		DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		Me.cfgAudit_4.DefaultCellStyle = DataGridViewCellStyle23
		Me.cfgAudit_4.Frozen = True
		Me.cfgAudit_4.HeaderText = " event"
		Me.cfgAudit_4.Name = "cfgAudit_4"
		Me.cfgAudit_4.ReadOnly = True
		Me.cfgAudit_4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgAudit_4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgAudit_4.Width = 200
		'
		'cfgAudit_5
		'
		DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		Me.cfgAudit_5.DefaultCellStyle = DataGridViewCellStyle17
		Me.cfgAudit_5.Frozen = True
		Me.cfgAudit_5.HeaderText = " value"
		Me.cfgAudit_5.Name = "cfgAudit_5"
		Me.cfgAudit_5.ReadOnly = True
		Me.cfgAudit_5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgAudit_5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgAudit_5.Width = 120
		'
		'ImageList_tab
		'
		Me.ImageList_tab.ImageStream = CType(resources.GetObject("ImageList_tab.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList_tab.TransparentColor = System.Drawing.Color.Fuchsia
		Me.ImageList_tab.Images.SetKeyName(0, "Information.bmp")
		'
		'pnlCmds
		'
		Me.pnlCmds.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
		Me.pnlCmds.Controls.Add(Me.CmdExport)
		Me.pnlCmds.Controls.Add(Me.CmdSave)
		Me.pnlCmds.Controls.Add(Me.cmdOpenProduct)
		Me.pnlCmds.Controls.Add(Me.ComIcon)
		Me.pnlCmds.Controls.Add(Me.cmdNext)
		Me.pnlCmds.Controls.Add(Me.cmdPrint)
		Me.pnlCmds.Controls.Add(Me.cmdOpen)
		Me.pnlCmds.Controls.Add(Me.cmdNew)
		Me.pnlCmds.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlCmds.Dock = System.Windows.Forms.DockStyle.Right
		Me.pnlCmds.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlCmds.Location = New System.Drawing.Point(880, 29)
		Me.pnlCmds.Name = "pnlCmds"
		Me.pnlCmds.Size = New System.Drawing.Size(54, 584)
		Me.pnlCmds.TabIndex = 151
		'
		'rep_graph_font
		'
		Me.rep_graph_font.AutoSize = True
		Me.rep_graph_font.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rep_graph_font.Location = New System.Drawing.Point(836, 24)
		Me.rep_graph_font.Name = "rep_graph_font"
		Me.rep_graph_font.Size = New System.Drawing.Size(28, 14)
		Me.rep_graph_font.TabIndex = 152
		Me.rep_graph_font.Text = "Font"
		Me.rep_graph_font.Visible = False
		'
		'fgProc
		'
		Me.fgProc.AllowUserToAddRows = False
		Me.fgProc.AllowUserToDeleteRows = False
		Me.fgProc.AllowUserToResizeColumns = False
		Me.fgProc.AllowUserToResizeRows = False
		Me.fgProc.BackgroundColor = System.Drawing.SystemColors.Control
		Me.fgProc.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.fgProc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.fgProc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfgProc1, Me.cfgTests1})
		DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(231, Byte), Integer))
		DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fgProc.DefaultCellStyle = DataGridViewCellStyle13
		Me.fgProc.GridColor = System.Drawing.SystemColors.Control
		Me.fgProc.Location = New System.Drawing.Point(0, 0)
		Me.fgProc.Name = "fgProc"
		Me.fgProc.RowHeadersWidth = 24
		Me.fgProc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.fgProc.Size = New System.Drawing.Size(246, 132)
		Me.fgProc.TabIndex = 154
		Me.fgProc.Visible = False
		'
		'cfgProc1
		'
		Me.cfgProc1.Frozen = True
		Me.cfgProc1.HeaderText = "  procedure"
		Me.cfgProc1.Name = "cfgProc1"
		Me.cfgProc1.ReadOnly = True
		Me.cfgProc1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgProc1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgProc1.Width = 150
		'
		'cfgTests1
		'
		Me.cfgTests1.Frozen = True
		Me.cfgTests1.HeaderText = "tests"
		Me.cfgTests1.Name = "cfgTests1"
		Me.cfgTests1.ReadOnly = True
		Me.cfgTests1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgTests1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgTests1.Width = 44
		'
		'fgPmax
		'
		Me.fgPmax.AllowUserToAddRows = False
		Me.fgPmax.AllowUserToDeleteRows = False
		Me.fgPmax.AllowUserToResizeColumns = False
		Me.fgPmax.AllowUserToResizeRows = False
		Me.fgPmax.BackgroundColor = System.Drawing.SystemColors.Control
		Me.fgPmax.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.fgPmax.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.fgPmax.ColumnHeadersVisible = False
		Me.fgPmax.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfgR0, Me.cfgR1, Me.cfgR2, Me.cfgR3, Me.cfgR4, Me.cfgR5, Me.cfgR6, Me.cfgR7, Me.cfgR8, Me.cfgR9})
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Silver
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fgPmax.DefaultCellStyle = DataGridViewCellStyle2
		Me.fgPmax.GridColor = System.Drawing.SystemColors.Control
		Me.fgPmax.Location = New System.Drawing.Point(0, 0)
		Me.fgPmax.Name = "fgPmax"
		Me.fgPmax.RowHeadersVisible = False
		Me.fgPmax.RowHeadersWidth = 24
		Me.fgPmax.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.fgPmax.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.fgPmax.Size = New System.Drawing.Size(590, 20)
		Me.fgPmax.TabIndex = 164
		'
		'cfgR0
		'
		Me.cfgR0.Frozen = True
		Me.cfgR0.HeaderText = "Pmax"
		Me.cfgR0.Name = "cfgR0"
		Me.cfgR0.ReadOnly = True
		Me.cfgR0.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgR0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgR0.Width = 112
		'
		'cfgR1
		'
		Me.cfgR1.Frozen = True
		Me.cfgR1.HeaderText = "8.3"
		Me.cfgR1.Name = "cfgR1"
		Me.cfgR1.ReadOnly = True
		Me.cfgR1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgR1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgR1.Width = 62
		'
		'cfgR2
		'
		Me.cfgR2.Frozen = True
		Me.cfgR2.HeaderText = "bar"
		Me.cfgR2.Name = "cfgR2"
		Me.cfgR2.ReadOnly = True
		Me.cfgR2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgR2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgR2.Width = 112
		'
		'cfgR3
		'
		Me.cfgR3.Frozen = True
		Me.cfgR3.HeaderText = "10%"
		Me.cfgR3.Name = "cfgR3"
		Me.cfgR3.ReadOnly = True
		Me.cfgR3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgR3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgR3.Width = 62
		'
		'cfgR4
		'
		Me.cfgR4.Frozen = True
		Me.cfgR4.HeaderText = "series 1:"
		Me.cfgR4.Name = "cfgR4"
		Me.cfgR4.ReadOnly = True
		Me.cfgR4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgR4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgR4.Width = 112
		'
		'cfgR5
		'
		Me.cfgR5.Frozen = True
		Me.cfgR5.HeaderText = "5"
		Me.cfgR5.Name = "cfgR5"
		Me.cfgR5.ReadOnly = True
		Me.cfgR5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgR5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgR5.Width = 62
		'
		'cfgR6
		'
		Me.cfgR6.Frozen = True
		Me.cfgR6.HeaderText = "2:"
		Me.cfgR6.Name = "cfgR6"
		Me.cfgR6.ReadOnly = True
		Me.cfgR6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgR6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfgR7
		'
		Me.cfgR7.Frozen = True
		Me.cfgR7.HeaderText = "6"
		Me.cfgR7.Name = "cfgR7"
		Me.cfgR7.ReadOnly = True
		Me.cfgR7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgR7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfgR8
		'
		Me.cfgR8.Frozen = True
		Me.cfgR8.HeaderText = "3:"
		Me.cfgR8.Name = "cfgR8"
		Me.cfgR8.ReadOnly = True
		Me.cfgR8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgR8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfgR9
		'
		Me.cfgR9.Frozen = True
		Me.cfgR9.HeaderText = "7"
		Me.cfgR9.Name = "cfgR9"
		Me.cfgR9.ReadOnly = True
		Me.cfgR9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgR9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'lbFont
		'
		Me.lbFont.AutoSize = True
		Me.lbFont.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbFont.Location = New System.Drawing.Point(4, 36)
		Me.lbFont.Name = "lbFont"
		Me.lbFont.Size = New System.Drawing.Size(0, 15)
		Me.lbFont.TabIndex = 167
		'
		'fgLOC
		'
		Me.fgLOC.AllowUserToAddRows = False
		Me.fgLOC.AllowUserToDeleteRows = False
		Me.fgLOC.AllowUserToResizeColumns = False
		Me.fgLOC.AllowUserToResizeRows = False
		Me.fgLOC.BackgroundColor = System.Drawing.SystemColors.Control
		Me.fgLOC.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.fgLOC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.fgLOC.ColumnHeadersVisible = False
		Me.fgLOC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfgLOC0, Me.cfgLOC1, Me.cfgLOC2, Me.cfgLOC3, Me.cfgLOC4, Me.cfgLOC5, Me.cfgLOC6})
		DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.Silver
		DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fgLOC.DefaultCellStyle = DataGridViewCellStyle15
		Me.fgLOC.GridColor = System.Drawing.SystemColors.Control
		Me.fgLOC.Location = New System.Drawing.Point(0, 0)
		Me.fgLOC.Name = "fgLOC"
		Me.fgLOC.RowHeadersVisible = False
		Me.fgLOC.RowHeadersWidth = 24
		Me.fgLOC.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.fgLOC.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.fgLOC.Size = New System.Drawing.Size(590, 20)
		Me.fgLOC.TabIndex = 168
		'
		'cfgLOC0
		'
		Me.cfgLOC0.Frozen = True
		Me.cfgLOC0.HeaderText = "LOC"
		Me.cfgLOC0.Name = "cfgLOC0"
		Me.cfgLOC0.ReadOnly = True
		Me.cfgLOC0.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgLOC0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgLOC0.Width = 112
		'
		'cfgLOC1
		'
		Me.cfgLOC1.Frozen = True
		Me.cfgLOC1.HeaderText = "7.5"
		Me.cfgLOC1.Name = "cfgLOC1"
		Me.cfgLOC1.ReadOnly = True
		Me.cfgLOC1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgLOC1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgLOC1.Width = 62
		'
		'cfgLOC2
		'
		Me.cfgLOC2.Frozen = True
		Me.cfgLOC2.HeaderText = "% V/V"
		Me.cfgLOC2.Name = "cfgLOC2"
		Me.cfgLOC2.ReadOnly = True
		Me.cfgLOC2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgLOC2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgLOC2.Width = 112
		'
		'cfgLOC3
		'
		Me.cfgLOC3.Frozen = True
		Me.cfgLOC3.HeaderText = "1%"
		Me.cfgLOC3.Name = "cfgLOC3"
		Me.cfgLOC3.ReadOnly = True
		Me.cfgLOC3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgLOC3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgLOC3.Width = 62
		'
		'cfgLOC4
		'
		Me.cfgLOC4.Frozen = True
		Me.cfgLOC4.HeaderText = "Inertgas"
		Me.cfgLOC4.Name = "cfgLOC4"
		Me.cfgLOC4.ReadOnly = True
		Me.cfgLOC4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgLOC4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgLOC4.Width = 18
		'
		'cfgLOC5
		'
		Me.cfgLOC5.Frozen = True
		Me.cfgLOC5.HeaderText = "Nitrogen"
		Me.cfgLOC5.Name = "cfgLOC5"
		Me.cfgLOC5.ReadOnly = True
		Me.cfgLOC5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgLOC5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfgLOC6
		'
		Me.cfgLOC6.Frozen = True
		Me.cfgLOC6.HeaderText = "spare"
		Me.cfgLOC6.Name = "cfgLOC6"
		Me.cfgLOC6.ReadOnly = True
		Me.cfgLOC6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgLOC6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'fgLEL
		'
		Me.fgLEL.AllowUserToAddRows = False
		Me.fgLEL.AllowUserToDeleteRows = False
		Me.fgLEL.AllowUserToResizeColumns = False
		Me.fgLEL.AllowUserToResizeRows = False
		Me.fgLEL.BackgroundColor = System.Drawing.SystemColors.Control
		Me.fgLEL.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.fgLEL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.fgLEL.ColumnHeadersVisible = False
		Me.fgLEL.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfgLEL0, Me.cfgLEL1, Me.cfgLEL2, Me.cfgLEL3, Me.cfgLEL4, Me.cfgLEL5, Me.cfgLEL6})
		DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.Silver
		DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fgLEL.DefaultCellStyle = DataGridViewCellStyle20
		Me.fgLEL.GridColor = System.Drawing.SystemColors.Control
		Me.fgLEL.Location = New System.Drawing.Point(0, 0)
		Me.fgLEL.Name = "fgLEL"
		Me.fgLEL.RowHeadersVisible = False
		Me.fgLEL.RowHeadersWidth = 24
		Me.fgLEL.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.fgLEL.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.fgLEL.Size = New System.Drawing.Size(590, 20)
		Me.fgLEL.TabIndex = 169
		'
		'cfgLEL0
		'
		Me.cfgLEL0.Frozen = True
		Me.cfgLEL0.HeaderText = "LEL"
		Me.cfgLEL0.Name = "cfgLEL0"
		Me.cfgLEL0.ReadOnly = True
		Me.cfgLEL0.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgLEL0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgLEL0.Width = 112
		'
		'cfgLEL1
		'
		Me.cfgLEL1.Frozen = True
		Me.cfgLEL1.HeaderText = "7.5"
		Me.cfgLEL1.Name = "cfgLEL1"
		Me.cfgLEL1.ReadOnly = True
		Me.cfgLEL1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgLEL1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgLEL1.Width = 62
		'
		'cfgLEL2
		'
		Me.cfgLEL2.Frozen = True
		Me.cfgLEL2.HeaderText = "g/m3"
		Me.cfgLEL2.Name = "cfgLEL2"
		Me.cfgLEL2.ReadOnly = True
		Me.cfgLEL2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgLEL2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgLEL2.Width = 18
		'
		'cfgLEL3
		'
		Me.cfgLEL3.Frozen = True
		Me.cfgLEL3.HeaderText = "10%"
		Me.cfgLEL3.Name = "cfgLEL3"
		Me.cfgLEL3.ReadOnly = True
		Me.cfgLEL3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgLEL3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfgLEL4
		'
		Me.cfgLEL4.Frozen = True
		Me.cfgLEL4.HeaderText = "spare1"
		Me.cfgLEL4.Name = "cfgLEL4"
		Me.cfgLEL4.ReadOnly = True
		Me.cfgLEL4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgLEL4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfgLEL5
		'
		Me.cfgLEL5.Frozen = True
		Me.cfgLEL5.HeaderText = "spare2"
		Me.cfgLEL5.Name = "cfgLEL5"
		Me.cfgLEL5.ReadOnly = True
		Me.cfgLEL5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgLEL5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfgLEL6
		'
		Me.cfgLEL6.Frozen = True
		Me.cfgLEL6.HeaderText = "spare3"
		Me.cfgLEL6.Name = "cfgLEL6"
		Me.cfgLEL6.ReadOnly = True
		Me.cfgLEL6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgLEL6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'ColorDialog1
		'
		Me.ColorDialog1.AnyColor = True
		Me.ColorDialog1.FullOpen = True
		'
		'fgdPdt
		'
		Me.fgdPdt.AllowUserToAddRows = False
		Me.fgdPdt.AllowUserToDeleteRows = False
		Me.fgdPdt.AllowUserToResizeColumns = False
		Me.fgdPdt.AllowUserToResizeRows = False
		Me.fgdPdt.BackgroundColor = System.Drawing.SystemColors.Control
		Me.fgdPdt.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.fgdPdt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.fgdPdt.ColumnHeadersVisible = False
		Me.fgdPdt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfgD0, Me.cfgD1, Me.cfgD2, Me.cfgD3, Me.cfgD4, Me.cfgD5, Me.cfgD6, Me.cfgD7, Me.cfgD8, Me.cfgD9})
		DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.Silver
		DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fgdPdt.DefaultCellStyle = DataGridViewCellStyle21
		Me.fgdPdt.GridColor = System.Drawing.SystemColors.Control
		Me.fgdPdt.Location = New System.Drawing.Point(0, 0)
		Me.fgdPdt.Name = "fgdPdt"
		Me.fgdPdt.RowHeadersVisible = False
		Me.fgdPdt.RowHeadersWidth = 24
		Me.fgdPdt.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.fgdPdt.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.fgdPdt.Size = New System.Drawing.Size(590, 20)
		Me.fgdPdt.TabIndex = 170
		'
		'cfgD0
		'
		Me.cfgD0.Frozen = True
		Me.cfgD0.HeaderText = "(dP/dt)max"
		Me.cfgD0.Name = "cfgD0"
		Me.cfgD0.ReadOnly = True
		Me.cfgD0.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgD0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgD0.Width = 112
		'
		'cfgD1
		'
		Me.cfgD1.Frozen = True
		Me.cfgD1.HeaderText = "576"
		Me.cfgD1.Name = "cfgD1"
		Me.cfgD1.ReadOnly = True
		Me.cfgD1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgD1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgD1.Width = 62
		'
		'cfgD2
		'
		Me.cfgD2.Frozen = True
		Me.cfgD2.HeaderText = "bar/s"
		Me.cfgD2.Name = "cfgD2"
		Me.cfgD2.ReadOnly = True
		Me.cfgD2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgD2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgD2.Width = 112
		'
		'cfgD3
		'
		Me.cfgD3.Frozen = True
		Me.cfgD3.HeaderText = "10%"
		Me.cfgD3.Name = "cfgD3"
		Me.cfgD3.ReadOnly = True
		Me.cfgD3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgD3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgD3.Width = 62
		'
		'cfgD4
		'
		Me.cfgD4.Frozen = True
		Me.cfgD4.HeaderText = "series 1:"
		Me.cfgD4.Name = "cfgD4"
		Me.cfgD4.ReadOnly = True
		Me.cfgD4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgD4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgD4.Width = 112
		'
		'cfgD5
		'
		Me.cfgD5.Frozen = True
		Me.cfgD5.HeaderText = "5"
		Me.cfgD5.Name = "cfgD5"
		Me.cfgD5.ReadOnly = True
		Me.cfgD5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgD5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgD5.Width = 62
		'
		'cfgD6
		'
		Me.cfgD6.Frozen = True
		Me.cfgD6.HeaderText = "2:"
		Me.cfgD6.Name = "cfgD6"
		Me.cfgD6.ReadOnly = True
		Me.cfgD6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgD6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfgD7
		'
		Me.cfgD7.Frozen = True
		Me.cfgD7.HeaderText = "6"
		Me.cfgD7.Name = "cfgD7"
		Me.cfgD7.ReadOnly = True
		Me.cfgD7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgD7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfgD8
		'
		Me.cfgD8.Frozen = True
		Me.cfgD8.HeaderText = "3:"
		Me.cfgD8.Name = "cfgD8"
		Me.cfgD8.ReadOnly = True
		Me.cfgD8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgD8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfgD9
		'
		Me.cfgD9.Frozen = True
		Me.cfgD9.HeaderText = "7"
		Me.cfgD9.Name = "cfgD9"
		Me.cfgD9.ReadOnly = True
		Me.cfgD9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgD9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'fgKmax
		'
		Me.fgKmax.AllowUserToAddRows = False
		Me.fgKmax.AllowUserToDeleteRows = False
		Me.fgKmax.AllowUserToResizeColumns = False
		Me.fgKmax.AllowUserToResizeRows = False
		Me.fgKmax.BackgroundColor = System.Drawing.SystemColors.Control
		Me.fgKmax.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.fgKmax.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.fgKmax.ColumnHeadersVisible = False
		Me.fgKmax.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfgK0, Me.cfgK1, Me.cfgK2, Me.cfgK3, Me.cfgK4, Me.cfgK5, Me.cfgK6, Me.cfgK7, Me.cfgK8, Me.cfgK9})
		DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle22.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.Silver
		DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fgKmax.DefaultCellStyle = DataGridViewCellStyle22
		Me.fgKmax.GridColor = System.Drawing.SystemColors.Control
		Me.fgKmax.Location = New System.Drawing.Point(0, 0)
		Me.fgKmax.Name = "fgKmax"
		Me.fgKmax.RowHeadersVisible = False
		Me.fgKmax.RowHeadersWidth = 24
		Me.fgKmax.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.fgKmax.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.fgKmax.Size = New System.Drawing.Size(590, 20)
		Me.fgKmax.TabIndex = 171
		'
		'cfgK0
		'
		Me.cfgK0.Frozen = True
		Me.cfgK0.HeaderText = "Kmax"
		Me.cfgK0.Name = "cfgK0"
		Me.cfgK0.ReadOnly = True
		Me.cfgK0.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgK0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgK0.Width = 112
		'
		'cfgK1
		'
		Me.cfgK1.Frozen = True
		Me.cfgK1.HeaderText = "128"
		Me.cfgK1.Name = "cfgK1"
		Me.cfgK1.ReadOnly = True
		Me.cfgK1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgK1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgK1.Width = 62
		'
		'cfgK2
		'
		Me.cfgK2.Frozen = True
		Me.cfgK2.HeaderText = "m.bar/s"
		Me.cfgK2.Name = "cfgK2"
		Me.cfgK2.ReadOnly = True
		Me.cfgK2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgK2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgK2.Width = 112
		'
		'cfgK3
		'
		Me.cfgK3.Frozen = True
		Me.cfgK3.HeaderText = "10%"
		Me.cfgK3.Name = "cfgK3"
		Me.cfgK3.ReadOnly = True
		Me.cfgK3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgK3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgK3.Width = 62
		'
		'cfgK4
		'
		Me.cfgK4.Frozen = True
		Me.cfgK4.HeaderText = "t1 min:"
		Me.cfgK4.Name = "cfgK4"
		Me.cfgK4.ReadOnly = True
		Me.cfgK4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgK4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgK4.Width = 112
		'
		'cfgK5
		'
		Me.cfgK5.Frozen = True
		Me.cfgK5.HeaderText = "23"
		Me.cfgK5.Name = "cfgK5"
		Me.cfgK5.ReadOnly = True
		Me.cfgK5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgK5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cfgK5.Width = 62
		'
		'cfgK6
		'
		Me.cfgK6.Frozen = True
		Me.cfgK6.HeaderText = "ms"
		Me.cfgK6.Name = "cfgK6"
		Me.cfgK6.ReadOnly = True
		Me.cfgK6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgK6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfgK7
		'
		Me.cfgK7.Frozen = True
		Me.cfgK7.HeaderText = "-"
		Me.cfgK7.Name = "cfgK7"
		Me.cfgK7.ReadOnly = True
		Me.cfgK7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgK7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfgK8
		'
		Me.cfgK8.Frozen = True
		Me.cfgK8.HeaderText = "-"
		Me.cfgK8.Name = "cfgK8"
		Me.cfgK8.ReadOnly = True
		Me.cfgK8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgK8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfgK9
		'
		Me.cfgK9.Frozen = True
		Me.cfgK9.HeaderText = "-"
		Me.cfgK9.Name = "cfgK9"
		Me.cfgK9.ReadOnly = True
		Me.cfgK9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfgK9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'picPrint
		'
		Me.picPrint.BackColor = System.Drawing.Color.White
		Me.picPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.picPrint.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picPrint.Location = New System.Drawing.Point(6, 36)
		Me.picPrint.Name = "picPrint"
		Me.picPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picPrint.Size = New System.Drawing.Size(600, 400)
		Me.picPrint.TabIndex = 172
		Me.picPrint.TabStop = False
		Me.picPrint.Visible = False
		'
		'pnlPmax
		'
		Me.pnlPmax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.pnlPmax.Controls.Add(Me.fgPmax)
		Me.pnlPmax.Location = New System.Drawing.Point(12, 466)
		Me.pnlPmax.Name = "pnlPmax"
		Me.pnlPmax.Size = New System.Drawing.Size(597, 24)
		Me.pnlPmax.TabIndex = 173
		Me.pnlPmax.Visible = False
		'
		'pnldPdt
		'
		Me.pnldPdt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.pnldPdt.Controls.Add(Me.fgdPdt)
		Me.pnldPdt.Location = New System.Drawing.Point(12, 494)
		Me.pnldPdt.Name = "pnldPdt"
		Me.pnldPdt.Size = New System.Drawing.Size(597, 24)
		Me.pnldPdt.TabIndex = 174
		Me.pnldPdt.Visible = False
		'
		'pnlKmax
		'
		Me.pnlKmax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.pnlKmax.Controls.Add(Me.fgKmax)
		Me.pnlKmax.Location = New System.Drawing.Point(12, 522)
		Me.pnlKmax.Name = "pnlKmax"
		Me.pnlKmax.Size = New System.Drawing.Size(597, 24)
		Me.pnlKmax.TabIndex = 175
		Me.pnlKmax.Visible = False
		'
		'pnlLEL
		'
		Me.pnlLEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.pnlLEL.Controls.Add(Me.fgLEL)
		Me.pnlLEL.Location = New System.Drawing.Point(12, 550)
		Me.pnlLEL.Name = "pnlLEL"
		Me.pnlLEL.Size = New System.Drawing.Size(597, 24)
		Me.pnlLEL.TabIndex = 176
		Me.pnlLEL.Visible = False
		'
		'pnlLOC
		'
		Me.pnlLOC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.pnlLOC.Controls.Add(Me.fgLOC)
		Me.pnlLOC.Location = New System.Drawing.Point(12, 578)
		Me.pnlLOC.Name = "pnlLOC"
		Me.pnlLOC.Size = New System.Drawing.Size(597, 24)
		Me.pnlLOC.TabIndex = 177
		Me.pnlLOC.Visible = False
		'
		'pnlProc
		'
		Me.pnlProc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.pnlProc.Controls.Add(Me.fgProc)
		Me.pnlProc.Location = New System.Drawing.Point(619, 466)
		Me.pnlProc.Name = "pnlProc"
		Me.pnlProc.Size = New System.Drawing.Size(253, 139)
		Me.pnlProc.TabIndex = 178
		'
		'MnuExtrapol
		'
		Me.MnuExtrapol.AutoSize = False
		Me.MnuExtrapol.Name = "MnuExtrapol"
		Me.MnuExtrapol.Size = New System.Drawing.Size(230, 25)
		Me.MnuExtrapol.Text = "Extrapolate"
		'
		'K_MAIN
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(934, 638)
		Me.Controls.Add(Me.pnlProc)
		Me.Controls.Add(Me.pnlLOC)
		Me.Controls.Add(Me.pnlLEL)
		Me.Controls.Add(Me.pnlKmax)
		Me.Controls.Add(Me.pnldPdt)
		Me.Controls.Add(Me.pnlPmax)
		Me.Controls.Add(Me.lbFont)
		Me.Controls.Add(Me.rep_graph_font)
		Me.Controls.Add(Me.pnlCmds)
		Me.Controls.Add(Me.sbUser)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me.TabMain)
		Me.Controls.Add(Me.picPrint)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.ForeColor = System.Drawing.Color.Black
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(18, 110)
		Me.MaximizeBox = False
		Me.Name = "K_MAIN"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		CType(Me.ComIcon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.sbUser.ResumeLayout(False)
		Me.sbUser.PerformLayout()
		Me.TabMain.ResumeLayout(False)
		Me.TabInfo.ResumeLayout(False)
		Me.fr_Tested.ResumeLayout(False)
		Me.pnlSite.ResumeLayout(False)
		Me.pnlSite.PerformLayout()
		Me.pnlPlant.ResumeLayout(False)
		Me.pnlPlant.PerformLayout()
		CType(Me.pic_locked, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pic_unlocked, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fr_Info.ResumeLayout(False)
		Me.pnlComment.ResumeLayout(False)
		Me.pnlComment.PerformLayout()
		Me.pnlProd_5.ResumeLayout(False)
		Me.pnlProd_5.PerformLayout()
		Me.pnlProd_4.ResumeLayout(False)
		Me.pnlProd_4.PerformLayout()
		Me.pnlProd_3.ResumeLayout(False)
		Me.pnlProd_3.PerformLayout()
		Me.pnlProd_2.ResumeLayout(False)
		Me.pnlProd_2.PerformLayout()
		Me.pnlProd_1.ResumeLayout(False)
		Me.pnlProd_1.PerformLayout()
		Me.fr_Product.ResumeLayout(False)
		Me.pnlProd_0.ResumeLayout(False)
		Me.pnlProd_0.PerformLayout()
		Me.TabTable.ResumeLayout(False)
		CType(Me.fgTable, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlTable.ResumeLayout(False)
		Me.TabCurve.ResumeLayout(False)
		Me.TabCurve.PerformLayout()
		Me.pnlCmdCurve_PN.ResumeLayout(False)
		CType(Me.fgEval, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlCmdCurve.ResumeLayout(False)
		CType(Me.CuField, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabGraph.ResumeLayout(False)
		CType(Me.GrField1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.GrField0, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabAudit.ResumeLayout(False)
		CType(Me.fgUsers, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgAudit, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlCmds.ResumeLayout(False)
		Me.pnlCmds.PerformLayout()
		CType(Me.fgProc, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgPmax, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgLOC, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgLEL, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgdPdt, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fgKmax, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picPrint, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlPmax.ResumeLayout(False)
		Me.pnldPdt.ResumeLayout(False)
		Me.pnlKmax.ResumeLayout(False)
		Me.pnlLEL.ResumeLayout(False)
		Me.pnlLOC.ResumeLayout(False)
		Me.pnlProc.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

#End Region

End Class
