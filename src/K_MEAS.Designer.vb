<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class K_MEAS
#Region "Vom Windows Form Designer generierter Code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
		InitializeComponent()
	End Sub
	'Das Formular überschreibt den Löschvorgang der Basisklasse und führt abschließende Bereinigungen durch.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Der Formular-Designer benötigt diese Prozedur.
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents pnlCmd As System.Windows.Forms.Panel
	Public WithEvents lbTest_note As System.Windows.Forms.Label
	Public WithEvents fr_Test As System.Windows.Forms.GroupBox
	Public WithEvents TimerMeas As System.Windows.Forms.Timer
	Public WithEvents lbGain_note As System.Windows.Forms.Label
	Public WithEvents fr_Gain As System.Windows.Forms.GroupBox
	Public WithEvents fr_Pressure As System.Windows.Forms.GroupBox
	Public WithEvents lbOffset_note As System.Windows.Forms.Label
	Public WithEvents fr_Offset As System.Windows.Forms.GroupBox
	Public WithEvents MnuOffset As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuGain As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuAdjust As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuChannel_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuChannel_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuTest As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K_MEAS))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.ComIcon = New System.Windows.Forms.PictureBox()
		Me.cmdReset = New System.Windows.Forms.Button()
		Me.cmdTestStart = New System.Windows.Forms.Button()
		Me.cmdTestExit = New System.Windows.Forms.Button()
		Me.cmdOffsetExit = New System.Windows.Forms.Button()
		Me.cmdOffsetStart = New System.Windows.Forms.Button()
		Me.cmdGainExit = New System.Windows.Forms.Button()
		Me.pnlCmd = New System.Windows.Forms.Panel()
		Me.fr_Test = New System.Windows.Forms.GroupBox()
		Me.lbTest_header = New System.Windows.Forms.Label()
		Me.lbTest = New System.Windows.Forms.Label()
		Me.lbTest_note = New System.Windows.Forms.Label()
		Me.fgChannel = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.TimerMeas = New System.Windows.Forms.Timer(Me.components)
		Me.fr_Gain = New System.Windows.Forms.GroupBox()
		Me.lbGain_header = New System.Windows.Forms.Label()
		Me.lbGain = New System.Windows.Forms.Label()
		Me.fgGain = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.lbGain_note = New System.Windows.Forms.Label()
		Me.fr_Pressure = New System.Windows.Forms.GroupBox()
		Me.lbPressure_header = New System.Windows.Forms.Label()
		Me.lbPressure = New System.Windows.Forms.Label()
		Me.fgPressure = New System.Windows.Forms.DataGridView()
		Me.cfg0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfg1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfg2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cfg3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.fr_Offset = New System.Windows.Forms.GroupBox()
		Me.lbOffset_header = New System.Windows.Forms.Label()
		Me.lbOffset = New System.Windows.Forms.Label()
		Me.lbOffset_note = New System.Windows.Forms.Label()
		Me.fgOffset = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.MnuChannel_1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuChannel_2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.MnuAdjust = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuOffset = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuGain = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuTest = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem()
		Me.fr_Charge = New System.Windows.Forms.GroupBox()
		Me.lbC3 = New System.Windows.Forms.Label()
		Me.lbC2 = New System.Windows.Forms.Label()
		Me.lbC1 = New System.Windows.Forms.Label()
		Me.lb_ampl = New System.Windows.Forms.Label()
		Me.lb_pC = New System.Windows.Forms.Label()
		Me.txt_pCbar = New System.Windows.Forms.TextBox()
		CType(Me.ComIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlCmd.SuspendLayout()
		Me.fr_Test.SuspendLayout()
		CType(Me.fgChannel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fr_Gain.SuspendLayout()
		CType(Me.fgGain, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fr_Pressure.SuspendLayout()
		CType(Me.fgPressure, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fr_Offset.SuspendLayout()
		CType(Me.fgOffset, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MainMenu1.SuspendLayout()
		Me.fr_Charge.SuspendLayout()
		Me.SuspendLayout()
		'
		'ComIcon
		'
		Me.ComIcon.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComIcon.Image = CType(resources.GetObject("ComIcon.Image"), System.Drawing.Image)
		Me.ComIcon.Location = New System.Drawing.Point(8, 309)
		Me.ComIcon.Name = "ComIcon"
		Me.ComIcon.Size = New System.Drawing.Size(40, 22)
		Me.ComIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.ComIcon.TabIndex = 67
		Me.ComIcon.TabStop = False
		Me.ToolTip1.SetToolTip(Me.ComIcon, " no connection ... ")
		Me.ComIcon.Visible = False
		'
		'cmdReset
		'
		Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReset.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.cmdReset.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.cmdReset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
		Me.cmdReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReset.Image = CType(resources.GetObject("cmdReset.Image"), System.Drawing.Image)
		Me.cmdReset.Location = New System.Drawing.Point(519, 146)
		Me.cmdReset.Name = "cmdReset"
		Me.cmdReset.Size = New System.Drawing.Size(42, 42)
		Me.cmdReset.TabIndex = 13
		Me.cmdReset.TabStop = False
		Me.cmdReset.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdReset, " reset counters ")
		Me.cmdReset.UseVisualStyleBackColor = False
		'
		'cmdTestStart
		'
		Me.cmdTestStart.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTestStart.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdTestStart.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.cmdTestStart.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.cmdTestStart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
		Me.cmdTestStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdTestStart.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTestStart.Image = CType(resources.GetObject("cmdTestStart.Image"), System.Drawing.Image)
		Me.cmdTestStart.Location = New System.Drawing.Point(473, 194)
		Me.cmdTestStart.Name = "cmdTestStart"
		Me.cmdTestStart.Size = New System.Drawing.Size(42, 42)
		Me.cmdTestStart.TabIndex = 137
		Me.cmdTestStart.TabStop = False
		Me.cmdTestStart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdTestStart, " start recording ")
		Me.cmdTestStart.UseVisualStyleBackColor = False
		Me.cmdTestStart.Visible = False
		'
		'cmdTestExit
		'
		Me.cmdTestExit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTestExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdTestExit.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.cmdTestExit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.cmdTestExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
		Me.cmdTestExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdTestExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTestExit.Image = CType(resources.GetObject("cmdTestExit.Image"), System.Drawing.Image)
		Me.cmdTestExit.Location = New System.Drawing.Point(521, 195)
		Me.cmdTestExit.Name = "cmdTestExit"
		Me.cmdTestExit.Size = New System.Drawing.Size(42, 42)
		Me.cmdTestExit.TabIndex = 138
		Me.cmdTestExit.TabStop = False
		Me.cmdTestExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdTestExit, " cancel   (esc-key) ")
		Me.cmdTestExit.UseVisualStyleBackColor = False
		'
		'cmdOffsetExit
		'
		Me.cmdOffsetExit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOffsetExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOffsetExit.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.cmdOffsetExit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.cmdOffsetExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
		Me.cmdOffsetExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdOffsetExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOffsetExit.Image = CType(resources.GetObject("cmdOffsetExit.Image"), System.Drawing.Image)
		Me.cmdOffsetExit.Location = New System.Drawing.Point(521, 100)
		Me.cmdOffsetExit.Name = "cmdOffsetExit"
		Me.cmdOffsetExit.Size = New System.Drawing.Size(42, 42)
		Me.cmdOffsetExit.TabIndex = 140
		Me.cmdOffsetExit.TabStop = False
		Me.cmdOffsetExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdOffsetExit, " cancel   (esc-key) ")
		Me.cmdOffsetExit.UseVisualStyleBackColor = False
		'
		'cmdOffsetStart
		'
		Me.cmdOffsetStart.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOffsetStart.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOffsetStart.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.cmdOffsetStart.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.cmdOffsetStart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
		Me.cmdOffsetStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdOffsetStart.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOffsetStart.Image = CType(resources.GetObject("cmdOffsetStart.Image"), System.Drawing.Image)
		Me.cmdOffsetStart.Location = New System.Drawing.Point(475, 100)
		Me.cmdOffsetStart.Name = "cmdOffsetStart"
		Me.cmdOffsetStart.Size = New System.Drawing.Size(42, 42)
		Me.cmdOffsetStart.TabIndex = 139
		Me.cmdOffsetStart.TabStop = False
		Me.cmdOffsetStart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdOffsetStart, " start recording ")
		Me.cmdOffsetStart.UseVisualStyleBackColor = False
		Me.cmdOffsetStart.Visible = False
		'
		'cmdGainExit
		'
		Me.cmdGainExit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdGainExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdGainExit.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.cmdGainExit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.cmdGainExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
		Me.cmdGainExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdGainExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdGainExit.Image = CType(resources.GetObject("cmdGainExit.Image"), System.Drawing.Image)
		Me.cmdGainExit.Location = New System.Drawing.Point(518, 100)
		Me.cmdGainExit.Name = "cmdGainExit"
		Me.cmdGainExit.Size = New System.Drawing.Size(42, 42)
		Me.cmdGainExit.TabIndex = 139
		Me.cmdGainExit.TabStop = False
		Me.cmdGainExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdGainExit, " cancel   (esc-key) ")
		Me.cmdGainExit.UseVisualStyleBackColor = False
		'
		'pnlCmd
		'
		Me.pnlCmd.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
		Me.pnlCmd.Controls.Add(Me.ComIcon)
		Me.pnlCmd.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlCmd.Dock = System.Windows.Forms.DockStyle.Right
		Me.pnlCmd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlCmd.Location = New System.Drawing.Point(605, 24)
		Me.pnlCmd.Name = "pnlCmd"
		Me.pnlCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pnlCmd.Size = New System.Drawing.Size(54, 343)
		Me.pnlCmd.TabIndex = 0
		Me.pnlCmd.TabStop = True
		'
		'fr_Test
		'
		Me.fr_Test.BackColor = System.Drawing.SystemColors.Window
		Me.fr_Test.Controls.Add(Me.lbTest_header)
		Me.fr_Test.Controls.Add(Me.lbTest)
		Me.fr_Test.Controls.Add(Me.cmdTestExit)
		Me.fr_Test.Controls.Add(Me.cmdTestStart)
		Me.fr_Test.Controls.Add(Me.lbTest_note)
		Me.fr_Test.Controls.Add(Me.fgChannel)
		Me.fr_Test.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_Test.Location = New System.Drawing.Point(12, 36)
		Me.fr_Test.Name = "fr_Test"
		Me.fr_Test.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fr_Test.Size = New System.Drawing.Size(577, 247)
		Me.fr_Test.TabIndex = 32
		Me.fr_Test.TabStop = False
		Me.fr_Test.Visible = False
		'
		'lbTest_header
		'
		Me.lbTest_header.BackColor = System.Drawing.Color.Transparent
		Me.lbTest_header.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbTest_header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbTest_header.ForeColor = System.Drawing.Color.Black
		Me.lbTest_header.Location = New System.Drawing.Point(12, 16)
		Me.lbTest_header.Name = "lbTest_header"
		Me.lbTest_header.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbTest_header.Size = New System.Drawing.Size(297, 23)
		Me.lbTest_header.TabIndex = 144
		Me.lbTest_header.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbTest
		'
		Me.lbTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(235, Byte), Integer))
		Me.lbTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lbTest.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbTest.ForeColor = System.Drawing.Color.Black
		Me.lbTest.Location = New System.Drawing.Point(12, 48)
		Me.lbTest.Name = "lbTest"
		Me.lbTest.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbTest.Size = New System.Drawing.Size(297, 187)
		Me.lbTest.TabIndex = 143
		'
		'lbTest_note
		'
		Me.lbTest_note.BackColor = System.Drawing.Color.Transparent
		Me.lbTest_note.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbTest_note.ForeColor = System.Drawing.Color.Black
		Me.lbTest_note.Location = New System.Drawing.Point(321, 195)
		Me.lbTest_note.Name = "lbTest_note"
		Me.lbTest_note.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbTest_note.Size = New System.Drawing.Size(148, 20)
		Me.lbTest_note.TabIndex = 23
		Me.lbTest_note.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'fgChannel
		'
		Me.fgChannel.AllowUserToAddRows = False
		Me.fgChannel.AllowUserToDeleteRows = False
		Me.fgChannel.AllowUserToResizeColumns = False
		Me.fgChannel.AllowUserToResizeRows = False
		Me.fgChannel.BackgroundColor = System.Drawing.SystemColors.Control
		Me.fgChannel.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.fgChannel.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
		Me.fgChannel.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		Me.fgChannel.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.fgChannel.ColumnHeadersHeight = 20
		Me.fgChannel.ColumnHeadersVisible = False
		Me.fgChannel.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fgChannel.DefaultCellStyle = DataGridViewCellStyle2
		Me.fgChannel.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
		Me.fgChannel.GridColor = System.Drawing.SystemColors.Window
		Me.fgChannel.Location = New System.Drawing.Point(321, 48)
		Me.fgChannel.MultiSelect = False
		Me.fgChannel.Name = "fgChannel"
		Me.fgChannel.RowHeadersVisible = False
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.fgChannel.RowsDefaultCellStyle = DataGridViewCellStyle3
		Me.fgChannel.RowTemplate.Height = 20
		Me.fgChannel.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.fgChannel.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.fgChannel.ShowCellErrors = False
		Me.fgChannel.ShowCellToolTips = False
		Me.fgChannel.ShowEditingIcon = False
		Me.fgChannel.ShowRowErrors = False
		Me.fgChannel.Size = New System.Drawing.Size(240, 140)
		Me.fgChannel.TabIndex = 48
		Me.fgChannel.TabStop = False
		Me.fgChannel.Visible = False
		'
		'DataGridViewTextBoxColumn5
		'
		DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
		Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle4
		Me.DataGridViewTextBoxColumn5.Frozen = True
		Me.DataGridViewTextBoxColumn5.HeaderText = ""
		Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
		Me.DataGridViewTextBoxColumn5.ReadOnly = True
		Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'DataGridViewTextBoxColumn6
		'
		DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer))
		DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer))
		DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle5
		Me.DataGridViewTextBoxColumn6.Frozen = True
		Me.DataGridViewTextBoxColumn6.HeaderText = ""
		Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
		Me.DataGridViewTextBoxColumn6.ReadOnly = True
		Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'DataGridViewTextBoxColumn7
		'
		DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
		DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.White
		DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle6
		Me.DataGridViewTextBoxColumn7.Frozen = True
		Me.DataGridViewTextBoxColumn7.HeaderText = ""
		Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
		Me.DataGridViewTextBoxColumn7.ReadOnly = True
		Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'DataGridViewTextBoxColumn8
		'
		DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle7.BackColor = System.Drawing.Color.LightYellow
		DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.LightYellow
		DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle7
		Me.DataGridViewTextBoxColumn8.Frozen = True
		Me.DataGridViewTextBoxColumn8.HeaderText = ""
		Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
		Me.DataGridViewTextBoxColumn8.ReadOnly = True
		Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'fr_Gain
		'
		Me.fr_Gain.BackColor = System.Drawing.SystemColors.Window
		Me.fr_Gain.Controls.Add(Me.lbGain_header)
		Me.fr_Gain.Controls.Add(Me.lbGain)
		Me.fr_Gain.Controls.Add(Me.fgGain)
		Me.fr_Gain.Controls.Add(Me.cmdGainExit)
		Me.fr_Gain.Controls.Add(Me.lbGain_note)
		Me.fr_Gain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_Gain.Location = New System.Drawing.Point(12, 36)
		Me.fr_Gain.Name = "fr_Gain"
		Me.fr_Gain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fr_Gain.Size = New System.Drawing.Size(577, 242)
		Me.fr_Gain.TabIndex = 42
		Me.fr_Gain.TabStop = False
		Me.fr_Gain.Visible = False
		'
		'lbGain_header
		'
		Me.lbGain_header.BackColor = System.Drawing.Color.Transparent
		Me.lbGain_header.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbGain_header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbGain_header.ForeColor = System.Drawing.Color.Black
		Me.lbGain_header.Location = New System.Drawing.Point(12, 16)
		Me.lbGain_header.Name = "lbGain_header"
		Me.lbGain_header.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbGain_header.Size = New System.Drawing.Size(297, 23)
		Me.lbGain_header.TabIndex = 144
		Me.lbGain_header.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbGain
		'
		Me.lbGain.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.lbGain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lbGain.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbGain.ForeColor = System.Drawing.Color.Black
		Me.lbGain.Location = New System.Drawing.Point(12, 48)
		Me.lbGain.Name = "lbGain"
		Me.lbGain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbGain.Size = New System.Drawing.Size(297, 179)
		Me.lbGain.TabIndex = 143
		'
		'fgGain
		'
		Me.fgGain.AllowUserToAddRows = False
		Me.fgGain.AllowUserToDeleteRows = False
		Me.fgGain.AllowUserToResizeColumns = False
		Me.fgGain.AllowUserToResizeRows = False
		Me.fgGain.BackgroundColor = System.Drawing.SystemColors.Control
		Me.fgGain.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.fgGain.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
		Me.fgGain.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
		DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		Me.fgGain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
		Me.fgGain.ColumnHeadersHeight = 20
		Me.fgGain.ColumnHeadersVisible = False
		Me.fgGain.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
		DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fgGain.DefaultCellStyle = DataGridViewCellStyle9
		Me.fgGain.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
		Me.fgGain.GridColor = System.Drawing.SystemColors.Window
		Me.fgGain.Location = New System.Drawing.Point(321, 48)
		Me.fgGain.MultiSelect = False
		Me.fgGain.Name = "fgGain"
		Me.fgGain.RowHeadersVisible = False
		DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.fgGain.RowsDefaultCellStyle = DataGridViewCellStyle10
		Me.fgGain.RowTemplate.Height = 20
		Me.fgGain.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.fgGain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.fgGain.ShowCellErrors = False
		Me.fgGain.ShowCellToolTips = False
		Me.fgGain.ShowEditingIcon = False
		Me.fgGain.ShowRowErrors = False
		Me.fgGain.Size = New System.Drawing.Size(240, 43)
		Me.fgGain.TabIndex = 49
		Me.fgGain.TabStop = False
		Me.fgGain.Visible = False
		'
		'DataGridViewTextBoxColumn9
		'
		DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.ControlText
		Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle11
		Me.DataGridViewTextBoxColumn9.Frozen = True
		Me.DataGridViewTextBoxColumn9.HeaderText = ""
		Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
		Me.DataGridViewTextBoxColumn9.ReadOnly = True
		Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'DataGridViewTextBoxColumn10
		'
		DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer))
		DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer))
		DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle12
		Me.DataGridViewTextBoxColumn10.Frozen = True
		Me.DataGridViewTextBoxColumn10.HeaderText = ""
		Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
		Me.DataGridViewTextBoxColumn10.ReadOnly = True
		Me.DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'DataGridViewTextBoxColumn11
		'
		DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
		DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.White
		DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle13
		Me.DataGridViewTextBoxColumn11.Frozen = True
		Me.DataGridViewTextBoxColumn11.HeaderText = ""
		Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
		Me.DataGridViewTextBoxColumn11.ReadOnly = True
		Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'DataGridViewTextBoxColumn12
		'
		DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle14.BackColor = System.Drawing.Color.LightYellow
		DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.LightYellow
		DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle14
		Me.DataGridViewTextBoxColumn12.Frozen = True
		Me.DataGridViewTextBoxColumn12.HeaderText = ""
		Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
		Me.DataGridViewTextBoxColumn12.ReadOnly = True
		Me.DataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'lbGain_note
		'
		Me.lbGain_note.BackColor = System.Drawing.Color.Transparent
		Me.lbGain_note.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbGain_note.ForeColor = System.Drawing.Color.Black
		Me.lbGain_note.Location = New System.Drawing.Point(321, 100)
		Me.lbGain_note.Name = "lbGain_note"
		Me.lbGain_note.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbGain_note.Size = New System.Drawing.Size(194, 20)
		Me.lbGain_note.TabIndex = 44
		Me.lbGain_note.Text = "adjust with trimmer on pcb"
		Me.lbGain_note.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'fr_Pressure
		'
		Me.fr_Pressure.BackColor = System.Drawing.SystemColors.Window
		Me.fr_Pressure.Controls.Add(Me.lbPressure_header)
		Me.fr_Pressure.Controls.Add(Me.lbPressure)
		Me.fr_Pressure.Controls.Add(Me.cmdReset)
		Me.fr_Pressure.Controls.Add(Me.fgPressure)
		Me.fr_Pressure.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_Pressure.Location = New System.Drawing.Point(12, 36)
		Me.fr_Pressure.Name = "fr_Pressure"
		Me.fr_Pressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fr_Pressure.Size = New System.Drawing.Size(577, 242)
		Me.fr_Pressure.TabIndex = 1
		Me.fr_Pressure.TabStop = False
		Me.fr_Pressure.Visible = False
		'
		'lbPressure_header
		'
		Me.lbPressure_header.BackColor = System.Drawing.Color.Transparent
		Me.lbPressure_header.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbPressure_header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbPressure_header.ForeColor = System.Drawing.Color.Black
		Me.lbPressure_header.Location = New System.Drawing.Point(12, 16)
		Me.lbPressure_header.Name = "lbPressure_header"
		Me.lbPressure_header.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbPressure_header.Size = New System.Drawing.Size(297, 23)
		Me.lbPressure_header.TabIndex = 51
		Me.lbPressure_header.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbPressure
		'
		Me.lbPressure.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbPressure.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lbPressure.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbPressure.ForeColor = System.Drawing.Color.Black
		Me.lbPressure.Location = New System.Drawing.Point(12, 48)
		Me.lbPressure.Name = "lbPressure"
		Me.lbPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbPressure.Size = New System.Drawing.Size(297, 179)
		Me.lbPressure.TabIndex = 50
		'
		'fgPressure
		'
		Me.fgPressure.AllowUserToAddRows = False
		Me.fgPressure.AllowUserToDeleteRows = False
		Me.fgPressure.AllowUserToResizeColumns = False
		Me.fgPressure.AllowUserToResizeRows = False
		Me.fgPressure.BackgroundColor = System.Drawing.SystemColors.Control
		Me.fgPressure.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.fgPressure.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
		Me.fgPressure.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
		DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		Me.fgPressure.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
		Me.fgPressure.ColumnHeadersHeight = 20
		Me.fgPressure.ColumnHeadersVisible = False
		Me.fgPressure.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfg0, Me.cfg1, Me.cfg2, Me.cfg3})
		DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fgPressure.DefaultCellStyle = DataGridViewCellStyle16
		Me.fgPressure.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
		Me.fgPressure.GridColor = System.Drawing.SystemColors.Window
		Me.fgPressure.Location = New System.Drawing.Point(321, 48)
		Me.fgPressure.MultiSelect = False
		Me.fgPressure.Name = "fgPressure"
		Me.fgPressure.RowHeadersVisible = False
		DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.fgPressure.RowsDefaultCellStyle = DataGridViewCellStyle17
		Me.fgPressure.RowTemplate.Height = 20
		Me.fgPressure.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.fgPressure.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.fgPressure.ShowCellErrors = False
		Me.fgPressure.ShowCellToolTips = False
		Me.fgPressure.ShowEditingIcon = False
		Me.fgPressure.ShowRowErrors = False
		Me.fgPressure.Size = New System.Drawing.Size(240, 89)
		Me.fgPressure.TabIndex = 45
		Me.fgPressure.TabStop = False
		Me.fgPressure.Visible = False
		'
		'cfg0
		'
		DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.ControlText
		Me.cfg0.DefaultCellStyle = DataGridViewCellStyle18
		Me.cfg0.Frozen = True
		Me.cfg0.HeaderText = ""
		Me.cfg0.Name = "cfg0"
		Me.cfg0.ReadOnly = True
		Me.cfg0.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfg0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfg1
		'
		DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer))
		DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer))
		DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.Black
		Me.cfg1.DefaultCellStyle = DataGridViewCellStyle19
		Me.cfg1.Frozen = True
		Me.cfg1.HeaderText = ""
		Me.cfg1.Name = "cfg1"
		Me.cfg1.ReadOnly = True
		Me.cfg1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfg1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfg2
		'
		DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle20.BackColor = System.Drawing.Color.White
		DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.White
		DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Black
		Me.cfg2.DefaultCellStyle = DataGridViewCellStyle20
		Me.cfg2.Frozen = True
		Me.cfg2.HeaderText = ""
		Me.cfg2.Name = "cfg2"
		Me.cfg2.ReadOnly = True
		Me.cfg2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfg2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'cfg3
		'
		DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle21.BackColor = System.Drawing.Color.LightYellow
		DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.LightYellow
		DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.Black
		Me.cfg3.DefaultCellStyle = DataGridViewCellStyle21
		Me.cfg3.Frozen = True
		Me.cfg3.HeaderText = ""
		Me.cfg3.Name = "cfg3"
		Me.cfg3.ReadOnly = True
		Me.cfg3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cfg3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'fr_Offset
		'
		Me.fr_Offset.BackColor = System.Drawing.SystemColors.Window
		Me.fr_Offset.Controls.Add(Me.lbOffset_header)
		Me.fr_Offset.Controls.Add(Me.lbOffset)
		Me.fr_Offset.Controls.Add(Me.cmdOffsetExit)
		Me.fr_Offset.Controls.Add(Me.cmdOffsetStart)
		Me.fr_Offset.Controls.Add(Me.lbOffset_note)
		Me.fr_Offset.Controls.Add(Me.fgOffset)
		Me.fr_Offset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_Offset.Location = New System.Drawing.Point(12, 36)
		Me.fr_Offset.Name = "fr_Offset"
		Me.fr_Offset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fr_Offset.Size = New System.Drawing.Size(577, 242)
		Me.fr_Offset.TabIndex = 15
		Me.fr_Offset.TabStop = False
		Me.fr_Offset.Visible = False
		'
		'lbOffset_header
		'
		Me.lbOffset_header.BackColor = System.Drawing.Color.Transparent
		Me.lbOffset_header.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbOffset_header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbOffset_header.ForeColor = System.Drawing.Color.Black
		Me.lbOffset_header.Location = New System.Drawing.Point(12, 16)
		Me.lbOffset_header.Name = "lbOffset_header"
		Me.lbOffset_header.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbOffset_header.Size = New System.Drawing.Size(297, 23)
		Me.lbOffset_header.TabIndex = 142
		Me.lbOffset_header.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbOffset
		'
		Me.lbOffset.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(244, Byte), Integer))
		Me.lbOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lbOffset.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbOffset.ForeColor = System.Drawing.Color.Black
		Me.lbOffset.Location = New System.Drawing.Point(12, 48)
		Me.lbOffset.Name = "lbOffset"
		Me.lbOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbOffset.Size = New System.Drawing.Size(297, 179)
		Me.lbOffset.TabIndex = 141
		'
		'lbOffset_note
		'
		Me.lbOffset_note.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.lbOffset_note.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbOffset_note.ForeColor = System.Drawing.Color.Black
		Me.lbOffset_note.Location = New System.Drawing.Point(321, 100)
		Me.lbOffset_note.Name = "lbOffset_note"
		Me.lbOffset_note.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbOffset_note.Size = New System.Drawing.Size(139, 20)
		Me.lbOffset_note.TabIndex = 16
		Me.lbOffset_note.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'fgOffset
		'
		Me.fgOffset.AllowUserToAddRows = False
		Me.fgOffset.AllowUserToDeleteRows = False
		Me.fgOffset.AllowUserToResizeColumns = False
		Me.fgOffset.AllowUserToResizeRows = False
		Me.fgOffset.BackgroundColor = System.Drawing.SystemColors.Control
		Me.fgOffset.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.fgOffset.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
		Me.fgOffset.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
		DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		Me.fgOffset.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
		Me.fgOffset.ColumnHeadersHeight = 20
		Me.fgOffset.ColumnHeadersVisible = False
		Me.fgOffset.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
		DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.fgOffset.DefaultCellStyle = DataGridViewCellStyle23
		Me.fgOffset.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
		Me.fgOffset.GridColor = System.Drawing.SystemColors.Window
		Me.fgOffset.Location = New System.Drawing.Point(321, 48)
		Me.fgOffset.MultiSelect = False
		Me.fgOffset.Name = "fgOffset"
		Me.fgOffset.RowHeadersVisible = False
		DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.fgOffset.RowsDefaultCellStyle = DataGridViewCellStyle24
		Me.fgOffset.RowTemplate.Height = 20
		Me.fgOffset.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.fgOffset.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.fgOffset.ShowCellErrors = False
		Me.fgOffset.ShowCellToolTips = False
		Me.fgOffset.ShowEditingIcon = False
		Me.fgOffset.ShowRowErrors = False
		Me.fgOffset.Size = New System.Drawing.Size(240, 43)
		Me.fgOffset.TabIndex = 47
		Me.fgOffset.TabStop = False
		Me.fgOffset.Visible = False
		'
		'DataGridViewTextBoxColumn1
		'
		DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.ControlText
		Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle25
		Me.DataGridViewTextBoxColumn1.Frozen = True
		Me.DataGridViewTextBoxColumn1.HeaderText = ""
		Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
		Me.DataGridViewTextBoxColumn1.ReadOnly = True
		Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'DataGridViewTextBoxColumn2
		'
		DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer))
		DataGridViewCellStyle26.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(208, Byte), Integer))
		DataGridViewCellStyle26.SelectionForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle26
		Me.DataGridViewTextBoxColumn2.Frozen = True
		Me.DataGridViewTextBoxColumn2.HeaderText = ""
		Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
		Me.DataGridViewTextBoxColumn2.ReadOnly = True
		Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'DataGridViewTextBoxColumn3
		'
		DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle27.BackColor = System.Drawing.Color.White
		DataGridViewCellStyle27.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.White
		DataGridViewCellStyle27.SelectionForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle27
		Me.DataGridViewTextBoxColumn3.Frozen = True
		Me.DataGridViewTextBoxColumn3.HeaderText = ""
		Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
		Me.DataGridViewTextBoxColumn3.ReadOnly = True
		Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'DataGridViewTextBoxColumn4
		'
		DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle28.BackColor = System.Drawing.Color.LightYellow
		DataGridViewCellStyle28.ForeColor = System.Drawing.Color.Black
		DataGridViewCellStyle28.SelectionBackColor = System.Drawing.Color.LightYellow
		DataGridViewCellStyle28.SelectionForeColor = System.Drawing.Color.Black
		Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle28
		Me.DataGridViewTextBoxColumn4.Frozen = True
		Me.DataGridViewTextBoxColumn4.HeaderText = ""
		Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
		Me.DataGridViewTextBoxColumn4.ReadOnly = True
		Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'MnuChannel_1
		'
		Me.MnuChannel_1.Name = "MnuChannel_1"
		Me.MnuChannel_1.Size = New System.Drawing.Size(128, 22)
		Me.MnuChannel_1.Text = "channel  1"
		'
		'MnuChannel_2
		'
		Me.MnuChannel_2.Name = "MnuChannel_2"
		Me.MnuChannel_2.Size = New System.Drawing.Size(128, 22)
		Me.MnuChannel_2.Text = "channel  2"
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuAdjust, Me.MnuTest, Me.MnuHelp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(659, 24)
		Me.MainMenu1.TabIndex = 44
		'
		'MnuAdjust
		'
		Me.MnuAdjust.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuOffset, Me.MnuGain})
		Me.MnuAdjust.Name = "MnuAdjust"
		Me.MnuAdjust.Size = New System.Drawing.Size(59, 20)
		Me.MnuAdjust.Text = "Adjust  "
		'
		'MnuOffset
		'
		Me.MnuOffset.Name = "MnuOffset"
		Me.MnuOffset.Size = New System.Drawing.Size(106, 22)
		Me.MnuOffset.Text = "Offset"
		'
		'MnuGain
		'
		Me.MnuGain.Name = "MnuGain"
		Me.MnuGain.Size = New System.Drawing.Size(106, 22)
		Me.MnuGain.Text = "Gain"
		'
		'MnuTest
		'
		Me.MnuTest.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuChannel_1, Me.MnuChannel_2})
		Me.MnuTest.Name = "MnuTest"
		Me.MnuTest.Size = New System.Drawing.Size(45, 20)
		Me.MnuTest.Text = "Test  "
		'
		'MnuHelp
		'
		Me.MnuHelp.Name = "MnuHelp"
		Me.MnuHelp.Size = New System.Drawing.Size(44, 20)
		Me.MnuHelp.Text = "Help"
		'
		'fr_Charge
		'
		Me.fr_Charge.Controls.Add(Me.lbC3)
		Me.fr_Charge.Controls.Add(Me.lbC2)
		Me.fr_Charge.Controls.Add(Me.lbC1)
		Me.fr_Charge.Controls.Add(Me.lb_ampl)
		Me.fr_Charge.Controls.Add(Me.lb_pC)
		Me.fr_Charge.Controls.Add(Me.txt_pCbar)
		Me.fr_Charge.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_Charge.Location = New System.Drawing.Point(12, 301)
		Me.fr_Charge.Name = "fr_Charge"
		Me.fr_Charge.Size = New System.Drawing.Size(577, 54)
		Me.fr_Charge.TabIndex = 46
		Me.fr_Charge.TabStop = False
		Me.fr_Charge.Text = " charge amplifier "
		'
		'lbC3
		'
		Me.lbC3.BackColor = System.Drawing.Color.Transparent
		Me.lbC3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbC3.ForeColor = System.Drawing.Color.Black
		Me.lbC3.Location = New System.Drawing.Point(416, 22)
		Me.lbC3.Name = "lbC3"
		Me.lbC3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbC3.Size = New System.Drawing.Size(67, 20)
		Me.lbC3.TabIndex = 13
		Me.lbC3.Text = "pC    »»»"
		Me.lbC3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbC2
		'
		Me.lbC2.BackColor = System.Drawing.Color.Transparent
		Me.lbC2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbC2.ForeColor = System.Drawing.Color.Black
		Me.lbC2.Location = New System.Drawing.Point(267, 22)
		Me.lbC2.Name = "lbC2"
		Me.lbC2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbC2.Size = New System.Drawing.Size(65, 20)
		Me.lbC2.TabIndex = 12
		Me.lbC2.Text = "pC / bar"
		Me.lbC2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbC1
		'
		Me.lbC1.BackColor = System.Drawing.Color.Transparent
		Me.lbC1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbC1.ForeColor = System.Drawing.Color.Black
		Me.lbC1.Location = New System.Drawing.Point(12, 22)
		Me.lbC1.Name = "lbC1"
		Me.lbC1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbC1.Size = New System.Drawing.Size(173, 20)
		Me.lbC1.TabIndex = 11
		Me.lbC1.Text = "calibration data  (range  25 bar):"
		Me.lbC1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lb_ampl
		'
		Me.lb_ampl.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(227, Byte), Integer))
		Me.lb_ampl.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_ampl.ForeColor = System.Drawing.Color.Black
		Me.lb_ampl.Location = New System.Drawing.Point(489, 22)
		Me.lb_ampl.Name = "lb_ampl"
		Me.lb_ampl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lb_ampl.Size = New System.Drawing.Size(72, 20)
		Me.lb_ampl.TabIndex = 6
		Me.lb_ampl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lb_pC
		'
		Me.lb_pC.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(227, Byte), Integer))
		Me.lb_pC.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_pC.ForeColor = System.Drawing.Color.Black
		Me.lb_pC.Location = New System.Drawing.Point(338, 22)
		Me.lb_pC.Name = "lb_pC"
		Me.lb_pC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lb_pC.Size = New System.Drawing.Size(72, 20)
		Me.lb_pC.TabIndex = 5
		Me.lb_pC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'txt_pCbar
		'
		Me.txt_pCbar.BackColor = System.Drawing.Color.White
		Me.txt_pCbar.ForeColor = System.Drawing.Color.Black
		Me.txt_pCbar.Location = New System.Drawing.Point(191, 22)
		Me.txt_pCbar.Name = "txt_pCbar"
		Me.txt_pCbar.Size = New System.Drawing.Size(70, 20)
		Me.txt_pCbar.TabIndex = 0
		Me.txt_pCbar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'K_MEAS
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(659, 367)
		Me.Controls.Add(Me.fr_Gain)
		Me.Controls.Add(Me.fr_Test)
		Me.Controls.Add(Me.fr_Pressure)
		Me.Controls.Add(Me.fr_Offset)
		Me.Controls.Add(Me.fr_Charge)
		Me.Controls.Add(Me.pnlCmd)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(8, 118)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "K_MEAS"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = " Pressure  Sensors"
		CType(Me.ComIcon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlCmd.ResumeLayout(False)
		Me.pnlCmd.PerformLayout()
		Me.fr_Test.ResumeLayout(False)
		CType(Me.fgChannel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fr_Gain.ResumeLayout(False)
		CType(Me.fgGain, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fr_Pressure.ResumeLayout(False)
		CType(Me.fgPressure, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fr_Offset.ResumeLayout(False)
		CType(Me.fgOffset, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.fr_Charge.ResumeLayout(False)
		Me.fr_Charge.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
	Public WithEvents ComIcon As System.Windows.Forms.PictureBox
	Public WithEvents cmdReset As System.Windows.Forms.Button
	Public WithEvents cmdTestExit As System.Windows.Forms.Button
	Public WithEvents cmdTestStart As System.Windows.Forms.Button
	Public WithEvents cmdOffsetExit As System.Windows.Forms.Button
	Public WithEvents cmdOffsetStart As System.Windows.Forms.Button
	Public WithEvents cmdGainExit As System.Windows.Forms.Button
	Friend WithEvents fgPressure As System.Windows.Forms.DataGridView
	Friend WithEvents fr_Charge As System.Windows.Forms.GroupBox
	Friend WithEvents txt_pCbar As System.Windows.Forms.TextBox
	Public WithEvents lbC3 As System.Windows.Forms.Label
	Public WithEvents lbC2 As System.Windows.Forms.Label
	Public WithEvents lbC1 As System.Windows.Forms.Label
	Public WithEvents lb_ampl As System.Windows.Forms.Label
	Public WithEvents lb_pC As System.Windows.Forms.Label
	Friend WithEvents cfg0 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents cfg1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents cfg2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents cfg3 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents fgOffset As System.Windows.Forms.DataGridView
	Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents fgChannel As System.Windows.Forms.DataGridView
	Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents fgGain As System.Windows.Forms.DataGridView
	Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
	Public WithEvents lbPressure_header As System.Windows.Forms.Label
	Public WithEvents lbPressure As System.Windows.Forms.Label
	Public WithEvents lbOffset_header As System.Windows.Forms.Label
	Public WithEvents lbOffset As System.Windows.Forms.Label
	Public WithEvents lbGain_header As System.Windows.Forms.Label
	Public WithEvents lbGain As System.Windows.Forms.Label
	Public WithEvents lbTest_header As System.Windows.Forms.Label
	Public WithEvents lbTest As System.Windows.Forms.Label
#End Region 
End Class
