<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K_SETUP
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
	Public WithEvents Cmd_Update As System.Windows.Forms.Button
	Public WithEvents Cmd_now_check As System.Windows.Forms.Button
	Public WithEvents txtUnit As System.Windows.Forms.TextBox
	Public WithEvents txtSerial As System.Windows.Forms.TextBox
	Public WithEvents txtName_setup As System.Windows.Forms.TextBox
	Public WithEvents txtDate_setup As System.Windows.Forms.TextBox
	Public WithEvents txtName_check As System.Windows.Forms.TextBox
	Public WithEvents txtDate_check As System.Windows.Forms.TextBox
	Public WithEvents lb_serial As System.Windows.Forms.Label
	Public WithEvents lb_setup As System.Windows.Forms.Label
	Public WithEvents lb_check As System.Windows.Forms.Label
	Public WithEvents lb_unit As System.Windows.Forms.Label
	Public WithEvents lb_setup_by As System.Windows.Forms.Label
	Public WithEvents lb_check_by As System.Windows.Forms.Label
	Public WithEvents Line2 As System.Windows.Forms.Label
	Public WithEvents fr_QS As System.Windows.Forms.GroupBox
	Public WithEvents pnlCmd As System.Windows.Forms.Panel
	Public WithEvents Trigger As System.Windows.Forms.Label
	Public WithEvents MnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K_SETUP))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cmd_Update = New System.Windows.Forms.Button
        Me.Cmd_now_check = New System.Windows.Forms.Button
        Me.ComIcon = New System.Windows.Forms.PictureBox
        Me.Cmd_now_setup = New System.Windows.Forms.Button
        Me.fr_QS = New System.Windows.Forms.GroupBox
        Me.txtDate_check = New System.Windows.Forms.TextBox
        Me.txtUnit = New System.Windows.Forms.TextBox
        Me.txtSerial = New System.Windows.Forms.TextBox
        Me.txtName_setup = New System.Windows.Forms.TextBox
        Me.txtDate_setup = New System.Windows.Forms.TextBox
        Me.txtName_check = New System.Windows.Forms.TextBox
        Me.lb_serial = New System.Windows.Forms.Label
        Me.lb_setup = New System.Windows.Forms.Label
        Me.lb_check = New System.Windows.Forms.Label
        Me.lb_unit = New System.Windows.Forms.Label
        Me.lb_setup_by = New System.Windows.Forms.Label
        Me.lb_check_by = New System.Windows.Forms.Label
        Me.Line2 = New System.Windows.Forms.Label
        Me.pnlCmd = New System.Windows.Forms.Panel
        Me.Trigger = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.fr_Test = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lb_version = New System.Windows.Forms.Label
        Me.lb3 = New System.Windows.Forms.Label
        Me.lb_EPROM = New System.Windows.Forms.Label
        Me.lb2 = New System.Windows.Forms.Label
        Me.lb_RAM = New System.Windows.Forms.Label
        Me.lb1 = New System.Windows.Forms.Label
        CType(Me.ComIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fr_QS.SuspendLayout()
        Me.pnlCmd.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.fr_Test.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cmd_Update
        '
        Me.Cmd_Update.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_Update.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_Update.Enabled = False
        Me.Cmd_Update.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_Update.Location = New System.Drawing.Point(341, 106)
        Me.Cmd_Update.Name = "Cmd_Update"
        Me.Cmd_Update.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_Update.Size = New System.Drawing.Size(50, 21)
        Me.Cmd_Update.TabIndex = 8
        Me.Cmd_Update.Text = "update"
        Me.ToolTip1.SetToolTip(Me.Cmd_Update, " update the EEPROM ")
        Me.Cmd_Update.UseVisualStyleBackColor = False
        Me.Cmd_Update.Visible = False
        '
        'Cmd_now_check
        '
        Me.Cmd_now_check.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_now_check.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_now_check.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_now_check.Location = New System.Drawing.Point(238, 65)
        Me.Cmd_now_check.Name = "Cmd_now_check"
        Me.Cmd_now_check.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_now_check.Size = New System.Drawing.Size(42, 21)
        Me.Cmd_now_check.TabIndex = 7
        Me.Cmd_now_check.Text = "now"
        Me.ToolTip1.SetToolTip(Me.Cmd_now_check, " current date ")
        Me.Cmd_now_check.UseVisualStyleBackColor = False
        Me.Cmd_now_check.Visible = False
        '
        'ComIcon
        '
        Me.ComIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComIcon.Image = CType(resources.GetObject("ComIcon.Image"), System.Drawing.Image)
        Me.ComIcon.Location = New System.Drawing.Point(10, 274)
        Me.ComIcon.Name = "ComIcon"
        Me.ComIcon.Size = New System.Drawing.Size(40, 22)
        Me.ComIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ComIcon.TabIndex = 69
        Me.ComIcon.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ComIcon, " no connection ... ")
        Me.ComIcon.Visible = False
        '
        'Cmd_now_setup
        '
        Me.Cmd_now_setup.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_now_setup.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_now_setup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_now_setup.Location = New System.Drawing.Point(238, 41)
        Me.Cmd_now_setup.Name = "Cmd_now_setup"
        Me.Cmd_now_setup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_now_setup.Size = New System.Drawing.Size(42, 21)
        Me.Cmd_now_setup.TabIndex = 6
        Me.Cmd_now_setup.Text = "now"
        Me.ToolTip1.SetToolTip(Me.Cmd_now_setup, " current date ")
        Me.Cmd_now_setup.UseVisualStyleBackColor = False
        Me.Cmd_now_setup.Visible = False
        '
        'fr_QS
        '
        Me.fr_QS.BackColor = System.Drawing.SystemColors.Window
        Me.fr_QS.Controls.Add(Me.txtDate_check)
        Me.fr_QS.Controls.Add(Me.Cmd_now_setup)
        Me.fr_QS.Controls.Add(Me.Cmd_Update)
        Me.fr_QS.Controls.Add(Me.Cmd_now_check)
        Me.fr_QS.Controls.Add(Me.txtUnit)
        Me.fr_QS.Controls.Add(Me.txtSerial)
        Me.fr_QS.Controls.Add(Me.txtName_setup)
        Me.fr_QS.Controls.Add(Me.txtDate_setup)
        Me.fr_QS.Controls.Add(Me.txtName_check)
        Me.fr_QS.Controls.Add(Me.lb_serial)
        Me.fr_QS.Controls.Add(Me.lb_setup)
        Me.fr_QS.Controls.Add(Me.lb_check)
        Me.fr_QS.Controls.Add(Me.lb_unit)
        Me.fr_QS.Controls.Add(Me.lb_setup_by)
        Me.fr_QS.Controls.Add(Me.lb_check_by)
        Me.fr_QS.Controls.Add(Me.Line2)
        Me.fr_QS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_QS.Location = New System.Drawing.Point(16, 171)
        Me.fr_QS.Name = "fr_QS"
        Me.fr_QS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_QS.Size = New System.Drawing.Size(408, 138)
        Me.fr_QS.TabIndex = 0
        Me.fr_QS.TabStop = False
        '
        'txtDate_check
        '
        Me.txtDate_check.AcceptsReturn = True
        Me.txtDate_check.BackColor = System.Drawing.Color.White
        Me.txtDate_check.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDate_check.ForeColor = System.Drawing.Color.Black
        Me.txtDate_check.Location = New System.Drawing.Point(128, 65)
        Me.txtDate_check.MaxLength = 0
        Me.txtDate_check.Name = "txtDate_check"
        Me.txtDate_check.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDate_check.Size = New System.Drawing.Size(101, 20)
        Me.txtDate_check.TabIndex = 4
        Me.txtDate_check.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUnit
        '
        Me.txtUnit.AcceptsReturn = True
        Me.txtUnit.BackColor = System.Drawing.Color.White
        Me.txtUnit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUnit.ForeColor = System.Drawing.Color.Black
        Me.txtUnit.Location = New System.Drawing.Point(341, 16)
        Me.txtUnit.MaxLength = 0
        Me.txtUnit.Name = "txtUnit"
        Me.txtUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUnit.Size = New System.Drawing.Size(49, 20)
        Me.txtUnit.TabIndex = 1
        Me.txtUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSerial
        '
        Me.txtSerial.AcceptsReturn = True
        Me.txtSerial.BackColor = System.Drawing.Color.White
        Me.txtSerial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSerial.ForeColor = System.Drawing.Color.Black
        Me.txtSerial.Location = New System.Drawing.Point(128, 17)
        Me.txtSerial.MaxLength = 0
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSerial.Size = New System.Drawing.Size(101, 20)
        Me.txtSerial.TabIndex = 0
        Me.txtSerial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtName_setup
        '
        Me.txtName_setup.AcceptsReturn = True
        Me.txtName_setup.BackColor = System.Drawing.Color.White
        Me.txtName_setup.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName_setup.ForeColor = System.Drawing.Color.Black
        Me.txtName_setup.Location = New System.Drawing.Point(341, 40)
        Me.txtName_setup.MaxLength = 0
        Me.txtName_setup.Name = "txtName_setup"
        Me.txtName_setup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName_setup.Size = New System.Drawing.Size(49, 20)
        Me.txtName_setup.TabIndex = 3
        Me.txtName_setup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDate_setup
        '
        Me.txtDate_setup.AcceptsReturn = True
        Me.txtDate_setup.BackColor = System.Drawing.Color.White
        Me.txtDate_setup.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDate_setup.ForeColor = System.Drawing.Color.Black
        Me.txtDate_setup.Location = New System.Drawing.Point(128, 41)
        Me.txtDate_setup.MaxLength = 0
        Me.txtDate_setup.Name = "txtDate_setup"
        Me.txtDate_setup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDate_setup.Size = New System.Drawing.Size(101, 20)
        Me.txtDate_setup.TabIndex = 2
        Me.txtDate_setup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtName_check
        '
        Me.txtName_check.AcceptsReturn = True
        Me.txtName_check.BackColor = System.Drawing.Color.White
        Me.txtName_check.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName_check.ForeColor = System.Drawing.Color.Black
        Me.txtName_check.Location = New System.Drawing.Point(341, 64)
        Me.txtName_check.MaxLength = 0
        Me.txtName_check.Name = "txtName_check"
        Me.txtName_check.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName_check.Size = New System.Drawing.Size(49, 20)
        Me.txtName_check.TabIndex = 5
        Me.txtName_check.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lb_serial
        '
        Me.lb_serial.BackColor = System.Drawing.Color.Transparent
        Me.lb_serial.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_serial.ForeColor = System.Drawing.Color.Black
        Me.lb_serial.Location = New System.Drawing.Point(12, 16)
        Me.lb_serial.Name = "lb_serial"
        Me.lb_serial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_serial.Size = New System.Drawing.Size(110, 20)
        Me.lb_serial.TabIndex = 20
        Me.lb_serial.Text = "TELTEFEN - serial no:"
        Me.lb_serial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb_setup
        '
        Me.lb_setup.BackColor = System.Drawing.Color.Transparent
        Me.lb_setup.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_setup.ForeColor = System.Drawing.Color.Black
        Me.lb_setup.Location = New System.Drawing.Point(12, 40)
        Me.lb_setup.Name = "lb_setup"
        Me.lb_setup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_setup.Size = New System.Drawing.Size(110, 20)
        Me.lb_setup.TabIndex = 19
        Me.lb_setup.Text = "TELTEFEN - first setup:"
        Me.lb_setup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb_check
        '
        Me.lb_check.BackColor = System.Drawing.Color.Transparent
        Me.lb_check.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_check.ForeColor = System.Drawing.Color.Black
        Me.lb_check.Location = New System.Drawing.Point(12, 64)
        Me.lb_check.Name = "lb_check"
        Me.lb_check.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_check.Size = New System.Drawing.Size(110, 20)
        Me.lb_check.TabIndex = 18
        Me.lb_check.Text = "TELTEFEN - checked:"
        Me.lb_check.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb_unit
        '
        Me.lb_unit.BackColor = System.Drawing.Color.Transparent
        Me.lb_unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_unit.ForeColor = System.Drawing.Color.Black
        Me.lb_unit.Location = New System.Drawing.Point(296, 16)
        Me.lb_unit.Name = "lb_unit"
        Me.lb_unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_unit.Size = New System.Drawing.Size(39, 20)
        Me.lb_unit.TabIndex = 17
        Me.lb_unit.Text = "unit"
        Me.lb_unit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb_setup_by
        '
        Me.lb_setup_by.BackColor = System.Drawing.Color.Transparent
        Me.lb_setup_by.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_setup_by.ForeColor = System.Drawing.Color.Black
        Me.lb_setup_by.Location = New System.Drawing.Point(296, 40)
        Me.lb_setup_by.Name = "lb_setup_by"
        Me.lb_setup_by.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_setup_by.Size = New System.Drawing.Size(39, 20)
        Me.lb_setup_by.TabIndex = 16
        Me.lb_setup_by.Text = "by"
        Me.lb_setup_by.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb_check_by
        '
        Me.lb_check_by.BackColor = System.Drawing.Color.Transparent
        Me.lb_check_by.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_check_by.ForeColor = System.Drawing.Color.Black
        Me.lb_check_by.Location = New System.Drawing.Point(296, 65)
        Me.lb_check_by.Name = "lb_check_by"
        Me.lb_check_by.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_check_by.Size = New System.Drawing.Size(39, 20)
        Me.lb_check_by.TabIndex = 15
        Me.lb_check_by.Text = "by"
        Me.lb_check_by.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line2.Location = New System.Drawing.Point(12, 94)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(378, 1)
        Me.Line2.TabIndex = 23
        '
        'pnlCmd
        '
        Me.pnlCmd.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.pnlCmd.Controls.Add(Me.ComIcon)
        Me.pnlCmd.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlCmd.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCmd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCmd.Location = New System.Drawing.Point(440, 24)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlCmd.Size = New System.Drawing.Size(54, 303)
        Me.pnlCmd.TabIndex = 0
        Me.pnlCmd.TabStop = True
        '
        'Trigger
        '
        Me.Trigger.BackColor = System.Drawing.Color.Yellow
        Me.Trigger.Cursor = System.Windows.Forms.Cursors.Default
        Me.Trigger.ForeColor = System.Drawing.Color.Black
        Me.Trigger.Location = New System.Drawing.Point(420, 24)
        Me.Trigger.Name = "Trigger"
        Me.Trigger.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Trigger.Size = New System.Drawing.Size(13, 13)
        Me.Trigger.TabIndex = 23
        Me.Trigger.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(494, 24)
        Me.MainMenu1.TabIndex = 25
        '
        'MnuHelp
        '
        Me.MnuHelp.Name = "MnuHelp"
        Me.MnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.MnuHelp.Text = "Help"
        '
        'fr_Test
        '
        Me.fr_Test.BackColor = System.Drawing.SystemColors.Window
        Me.fr_Test.Controls.Add(Me.Label1)
        Me.fr_Test.Controls.Add(Me.lb_version)
        Me.fr_Test.Controls.Add(Me.lb3)
        Me.fr_Test.Controls.Add(Me.lb_EPROM)
        Me.fr_Test.Controls.Add(Me.lb2)
        Me.fr_Test.Controls.Add(Me.lb_RAM)
        Me.fr_Test.Controls.Add(Me.lb1)
        Me.fr_Test.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_Test.Location = New System.Drawing.Point(16, 40)
        Me.fr_Test.Name = "fr_Test"
        Me.fr_Test.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Test.Size = New System.Drawing.Size(246, 111)
        Me.fr_Test.TabIndex = 26
        Me.fr_Test.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(13, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 1)
        Me.Label1.TabIndex = 1
        '
        'lb_version
        '
        Me.lb_version.BackColor = System.Drawing.Color.Transparent
        Me.lb_version.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_version.ForeColor = System.Drawing.Color.Black
        Me.lb_version.Location = New System.Drawing.Point(128, 81)
        Me.lb_version.Name = "lb_version"
        Me.lb_version.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_version.Size = New System.Drawing.Size(101, 20)
        Me.lb_version.TabIndex = 6
        Me.lb_version.Text = "?"
        Me.lb_version.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb3
        '
        Me.lb3.BackColor = System.Drawing.Color.Transparent
        Me.lb3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb3.ForeColor = System.Drawing.Color.Black
        Me.lb3.Location = New System.Drawing.Point(12, 81)
        Me.lb3.Name = "lb3"
        Me.lb3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb3.Size = New System.Drawing.Size(110, 20)
        Me.lb3.TabIndex = 5
        Me.lb3.Text = "EPROM - version:"
        Me.lb3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb_EPROM
        '
        Me.lb_EPROM.BackColor = System.Drawing.Color.Transparent
        Me.lb_EPROM.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_EPROM.ForeColor = System.Drawing.Color.Black
        Me.lb_EPROM.Location = New System.Drawing.Point(128, 55)
        Me.lb_EPROM.Name = "lb_EPROM"
        Me.lb_EPROM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_EPROM.Size = New System.Drawing.Size(101, 20)
        Me.lb_EPROM.TabIndex = 4
        Me.lb_EPROM.Text = "?"
        Me.lb_EPROM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb2
        '
        Me.lb2.BackColor = System.Drawing.Color.Transparent
        Me.lb2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb2.ForeColor = System.Drawing.Color.Black
        Me.lb2.Location = New System.Drawing.Point(12, 55)
        Me.lb2.Name = "lb2"
        Me.lb2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb2.Size = New System.Drawing.Size(110, 20)
        Me.lb2.TabIndex = 3
        Me.lb2.Text = "EPROM - test:"
        Me.lb2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb_RAM
        '
        Me.lb_RAM.BackColor = System.Drawing.Color.Transparent
        Me.lb_RAM.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_RAM.ForeColor = System.Drawing.Color.Black
        Me.lb_RAM.Location = New System.Drawing.Point(128, 16)
        Me.lb_RAM.Name = "lb_RAM"
        Me.lb_RAM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_RAM.Size = New System.Drawing.Size(101, 20)
        Me.lb_RAM.TabIndex = 2
        Me.lb_RAM.Text = "?"
        Me.lb_RAM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb1
        '
        Me.lb1.BackColor = System.Drawing.Color.Transparent
        Me.lb1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb1.ForeColor = System.Drawing.Color.Black
        Me.lb1.Location = New System.Drawing.Point(12, 16)
        Me.lb1.Name = "lb1"
        Me.lb1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb1.Size = New System.Drawing.Size(110, 20)
        Me.lb1.TabIndex = 1
        Me.lb1.Text = "RAM - test:"
        Me.lb1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'K_SETUP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(494, 327)
        Me.Controls.Add(Me.fr_Test)
        Me.Controls.Add(Me.fr_QS)
        Me.Controls.Add(Me.pnlCmd)
        Me.Controls.Add(Me.Trigger)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(52, 106)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "K_SETUP"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " TELTEFEN 332"
        CType(Me.ComIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fr_QS.ResumeLayout(False)
        Me.fr_QS.PerformLayout()
        Me.pnlCmd.ResumeLayout(False)
        Me.pnlCmd.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fr_Test.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ComIcon As System.Windows.Forms.PictureBox
    Public WithEvents fr_Test As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lb_version As System.Windows.Forms.Label
    Public WithEvents lb3 As System.Windows.Forms.Label
    Public WithEvents lb_EPROM As System.Windows.Forms.Label
    Public WithEvents lb2 As System.Windows.Forms.Label
    Public WithEvents lb_RAM As System.Windows.Forms.Label
    Public WithEvents lb1 As System.Windows.Forms.Label
    Public WithEvents Cmd_now_setup As System.Windows.Forms.Button
#End Region 
End Class
