<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class K_IO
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
	Public WithEvents pnlCmd As System.Windows.Forms.Panel
	Public WithEvents chk_7 As System.Windows.Forms.CheckBox
	Public WithEvents chk_6 As System.Windows.Forms.CheckBox
	Public WithEvents chk_5 As System.Windows.Forms.CheckBox
	Public WithEvents chk_4 As System.Windows.Forms.CheckBox
	Public WithEvents chk_3 As System.Windows.Forms.CheckBox
	Public WithEvents chk_1 As System.Windows.Forms.CheckBox
	Public WithEvents chk_0 As System.Windows.Forms.CheckBox
	Public WithEvents fr_Outputs As System.Windows.Forms.GroupBox
	Public WithEvents LedOff_2 As System.Windows.Forms.PictureBox
	Public WithEvents LedOff_1 As System.Windows.Forms.PictureBox
	Public WithEvents LedOff_0 As System.Windows.Forms.PictureBox
	Public WithEvents lb_2 As System.Windows.Forms.Label
	Public WithEvents lb_1 As System.Windows.Forms.Label
	Public WithEvents lb_0 As System.Windows.Forms.Label
	Public WithEvents LedOn_2 As System.Windows.Forms.PictureBox
	Public WithEvents LedOn_1 As System.Windows.Forms.PictureBox
	Public WithEvents LedOn_0 As System.Windows.Forms.PictureBox
	Public WithEvents fr_Inputs As System.Windows.Forms.GroupBox
	Public WithEvents Trigger As System.Windows.Forms.Label
	
	Public WithEvents MnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents ComIcon As System.Windows.Forms.PictureBox
    Friend WithEvents picDiagram As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDiagram As System.Windows.Forms.Panel
    Public WithEvents fr_Control As System.Windows.Forms.GroupBox
    Public WithEvents cmdReset As System.Windows.Forms.Button
	'
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K_IO))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ComIcon = New System.Windows.Forms.PictureBox
        Me.cmdReset = New System.Windows.Forms.Button
        Me.pnlCmd = New System.Windows.Forms.Panel
        Me.Trigger = New System.Windows.Forms.Label
        Me.fr_Outputs = New System.Windows.Forms.GroupBox
        Me.chk_7 = New System.Windows.Forms.CheckBox
        Me.chk_6 = New System.Windows.Forms.CheckBox
        Me.chk_5 = New System.Windows.Forms.CheckBox
        Me.chk_4 = New System.Windows.Forms.CheckBox
        Me.chk_3 = New System.Windows.Forms.CheckBox
        Me.chk_1 = New System.Windows.Forms.CheckBox
        Me.chk_0 = New System.Windows.Forms.CheckBox
        Me.fr_Inputs = New System.Windows.Forms.GroupBox
        Me.LedOff_2 = New System.Windows.Forms.PictureBox
        Me.LedOff_1 = New System.Windows.Forms.PictureBox
        Me.LedOff_0 = New System.Windows.Forms.PictureBox
        Me.lb_2 = New System.Windows.Forms.Label
        Me.lb_1 = New System.Windows.Forms.Label
        Me.lb_0 = New System.Windows.Forms.Label
        Me.LedOn_2 = New System.Windows.Forms.PictureBox
        Me.LedOn_1 = New System.Windows.Forms.PictureBox
        Me.LedOn_0 = New System.Windows.Forms.PictureBox
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.picDiagram = New System.Windows.Forms.PictureBox
        Me.pnlDiagram = New System.Windows.Forms.Panel
        Me.fr_Control = New System.Windows.Forms.GroupBox
        CType(Me.ComIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCmd.SuspendLayout()
        Me.fr_Outputs.SuspendLayout()
        Me.fr_Inputs.SuspendLayout()
        CType(Me.LedOff_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LedOff_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LedOff_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LedOn_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LedOn_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LedOn_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        CType(Me.picDiagram, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDiagram.SuspendLayout()
        Me.fr_Control.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComIcon
        '
        Me.ComIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComIcon.Image = CType(resources.GetObject("ComIcon.Image"), System.Drawing.Image)
        Me.ComIcon.Location = New System.Drawing.Point(6, 329)
        Me.ComIcon.Name = "ComIcon"
        Me.ComIcon.Size = New System.Drawing.Size(40, 22)
        Me.ComIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ComIcon.TabIndex = 66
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
        Me.cmdReset.Location = New System.Drawing.Point(6, 6)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReset.Size = New System.Drawing.Size(42, 42)
        Me.cmdReset.TabIndex = 67
        Me.cmdReset.TabStop = False
        Me.cmdReset.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdReset, " reset all outputs ")
        Me.cmdReset.UseVisualStyleBackColor = False
        '
        'pnlCmd
        '
        Me.pnlCmd.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.pnlCmd.Controls.Add(Me.cmdReset)
        Me.pnlCmd.Controls.Add(Me.ComIcon)
        Me.pnlCmd.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlCmd.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCmd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCmd.Location = New System.Drawing.Point(749, 24)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlCmd.Size = New System.Drawing.Size(54, 363)
        Me.pnlCmd.TabIndex = 0
        Me.pnlCmd.TabStop = True
        '
        'Trigger
        '
        Me.Trigger.BackColor = System.Drawing.Color.Yellow
        Me.Trigger.Cursor = System.Windows.Forms.Cursors.Default
        Me.Trigger.ForeColor = System.Drawing.Color.Black
        Me.Trigger.Location = New System.Drawing.Point(9, 28)
        Me.Trigger.Name = "Trigger"
        Me.Trigger.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Trigger.Size = New System.Drawing.Size(13, 13)
        Me.Trigger.TabIndex = 14
        Me.Trigger.Visible = False
        '
        'fr_Outputs
        '
        Me.fr_Outputs.BackColor = System.Drawing.Color.White
        Me.fr_Outputs.Controls.Add(Me.chk_7)
        Me.fr_Outputs.Controls.Add(Me.chk_6)
        Me.fr_Outputs.Controls.Add(Me.chk_5)
        Me.fr_Outputs.Controls.Add(Me.chk_4)
        Me.fr_Outputs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.fr_Outputs.Location = New System.Drawing.Point(12, 143)
        Me.fr_Outputs.Name = "fr_Outputs"
        Me.fr_Outputs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Outputs.Size = New System.Drawing.Size(181, 126)
        Me.fr_Outputs.TabIndex = 12
        Me.fr_Outputs.TabStop = False
        Me.fr_Outputs.Text = " outputs "
        '
        'chk_7
        '
        Me.chk_7.BackColor = System.Drawing.Color.Transparent
        Me.chk_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chk_7.Location = New System.Drawing.Point(12, 100)
        Me.chk_7.Name = "chk_7"
        Me.chk_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk_7.Size = New System.Drawing.Size(157, 17)
        Me.chk_7.TabIndex = 7
        Me.chk_7.TabStop = False
        Me.chk_7.Text = "  Ignition          ZG   (2A)"
        Me.chk_7.UseVisualStyleBackColor = False
        '
        'chk_6
        '
        Me.chk_6.BackColor = System.Drawing.Color.Transparent
        Me.chk_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chk_6.Location = New System.Drawing.Point(12, 76)
        Me.chk_6.Name = "chk_6"
        Me.chk_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk_6.Size = New System.Drawing.Size(157, 17)
        Me.chk_6.TabIndex = 6
        Me.chk_6.TabStop = False
        Me.chk_6.Text = "  Ignition          MZ   (1A)"
        Me.chk_6.UseVisualStyleBackColor = False
        '
        'chk_5
        '
        Me.chk_5.BackColor = System.Drawing.Color.Transparent
        Me.chk_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chk_5.Location = New System.Drawing.Point(12, 28)
        Me.chk_5.Name = "chk_5"
        Me.chk_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk_5.Size = New System.Drawing.Size(157, 17)
        Me.chk_5.TabIndex = 5
        Me.chk_5.TabStop = False
        Me.chk_5.Text = "  Outlet valve   AV   (2B)"
        Me.chk_5.UseVisualStyleBackColor = False
        '
        'chk_4
        '
        Me.chk_4.BackColor = System.Drawing.Color.Transparent
        Me.chk_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chk_4.Location = New System.Drawing.Point(12, 52)
        Me.chk_4.Name = "chk_4"
        Me.chk_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk_4.Size = New System.Drawing.Size(157, 17)
        Me.chk_4.TabIndex = 4
        Me.chk_4.TabStop = False
        Me.chk_4.Text = "  Inlet valve     EV   (1B)"
        Me.chk_4.UseVisualStyleBackColor = False
        '
        'chk_3
        '
        Me.chk_3.BackColor = System.Drawing.Color.Transparent
        Me.chk_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chk_3.Location = New System.Drawing.Point(12, 76)
        Me.chk_3.Name = "chk_3"
        Me.chk_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk_3.Size = New System.Drawing.Size(157, 17)
        Me.chk_3.TabIndex = 3
        Me.chk_3.TabStop = False
        Me.chk_3.Text = "  Control         (on / off)"
        Me.chk_3.UseVisualStyleBackColor = False
        '
        'chk_1
        '
        Me.chk_1.BackColor = System.Drawing.Color.Transparent
        Me.chk_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chk_1.Location = New System.Drawing.Point(12, 52)
        Me.chk_1.Name = "chk_1"
        Me.chk_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk_1.Size = New System.Drawing.Size(157, 17)
        Me.chk_1.TabIndex = 2
        Me.chk_1.TabStop = False
        Me.chk_1.Text = "  Amplifier 2    (off=reset)"
        Me.chk_1.UseVisualStyleBackColor = False
        '
        'chk_0
        '
        Me.chk_0.BackColor = System.Drawing.Color.Transparent
        Me.chk_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chk_0.Location = New System.Drawing.Point(12, 28)
        Me.chk_0.Name = "chk_0"
        Me.chk_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk_0.Size = New System.Drawing.Size(157, 17)
        Me.chk_0.TabIndex = 1
        Me.chk_0.TabStop = False
        Me.chk_0.Text = "  Amplifier 1    (off=reset)"
        Me.chk_0.UseVisualStyleBackColor = False
        '
        'fr_Inputs
        '
        Me.fr_Inputs.BackColor = System.Drawing.Color.White
        Me.fr_Inputs.Controls.Add(Me.LedOff_2)
        Me.fr_Inputs.Controls.Add(Me.LedOff_1)
        Me.fr_Inputs.Controls.Add(Me.LedOff_0)
        Me.fr_Inputs.Controls.Add(Me.lb_2)
        Me.fr_Inputs.Controls.Add(Me.lb_1)
        Me.fr_Inputs.Controls.Add(Me.lb_0)
        Me.fr_Inputs.Controls.Add(Me.LedOn_2)
        Me.fr_Inputs.Controls.Add(Me.LedOn_1)
        Me.fr_Inputs.Controls.Add(Me.LedOn_0)
        Me.fr_Inputs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.fr_Inputs.Location = New System.Drawing.Point(12, 275)
        Me.fr_Inputs.Name = "fr_Inputs"
        Me.fr_Inputs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Inputs.Size = New System.Drawing.Size(181, 101)
        Me.fr_Inputs.TabIndex = 8
        Me.fr_Inputs.TabStop = False
        Me.fr_Inputs.Text = " inputs "
        '
        'LedOff_2
        '
        Me.LedOff_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LedOff_2.Image = CType(resources.GetObject("LedOff_2.Image"), System.Drawing.Image)
        Me.LedOff_2.Location = New System.Drawing.Point(132, 72)
        Me.LedOff_2.Name = "LedOff_2"
        Me.LedOff_2.Size = New System.Drawing.Size(19, 19)
        Me.LedOff_2.TabIndex = 0
        Me.LedOff_2.TabStop = False
        '
        'LedOff_1
        '
        Me.LedOff_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LedOff_1.Image = CType(resources.GetObject("LedOff_1.Image"), System.Drawing.Image)
        Me.LedOff_1.Location = New System.Drawing.Point(132, 48)
        Me.LedOff_1.Name = "LedOff_1"
        Me.LedOff_1.Size = New System.Drawing.Size(19, 19)
        Me.LedOff_1.TabIndex = 1
        Me.LedOff_1.TabStop = False
        '
        'LedOff_0
        '
        Me.LedOff_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.LedOff_0.Image = CType(resources.GetObject("LedOff_0.Image"), System.Drawing.Image)
        Me.LedOff_0.Location = New System.Drawing.Point(132, 24)
        Me.LedOff_0.Name = "LedOff_0"
        Me.LedOff_0.Size = New System.Drawing.Size(19, 19)
        Me.LedOff_0.TabIndex = 2
        Me.LedOff_0.TabStop = False
        '
        'lb_2
        '
        Me.lb_2.BackColor = System.Drawing.Color.Transparent
        Me.lb_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lb_2.Location = New System.Drawing.Point(12, 72)
        Me.lb_2.Name = "lb_2"
        Me.lb_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_2.Size = New System.Drawing.Size(113, 17)
        Me.lb_2.TabIndex = 11
        Me.lb_2.Text = "Button 'outlet'  (O)"
        '
        'lb_1
        '
        Me.lb_1.BackColor = System.Drawing.Color.Transparent
        Me.lb_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lb_1.Location = New System.Drawing.Point(12, 48)
        Me.lb_1.Name = "lb_1"
        Me.lb_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_1.Size = New System.Drawing.Size(113, 17)
        Me.lb_1.TabIndex = 10
        Me.lb_1.Text = "Button 'inlet'    ( I )"
        '
        'lb_0
        '
        Me.lb_0.BackColor = System.Drawing.Color.Transparent
        Me.lb_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lb_0.Location = New System.Drawing.Point(12, 24)
        Me.lb_0.Name = "lb_0"
        Me.lb_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_0.Size = New System.Drawing.Size(113, 17)
        Me.lb_0.TabIndex = 9
        Me.lb_0.Text = "Safety switch"
        '
        'LedOn_2
        '
        Me.LedOn_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LedOn_2.Image = CType(resources.GetObject("LedOn_2.Image"), System.Drawing.Image)
        Me.LedOn_2.Location = New System.Drawing.Point(132, 72)
        Me.LedOn_2.Name = "LedOn_2"
        Me.LedOn_2.Size = New System.Drawing.Size(19, 19)
        Me.LedOn_2.TabIndex = 12
        Me.LedOn_2.TabStop = False
        Me.LedOn_2.Visible = False
        '
        'LedOn_1
        '
        Me.LedOn_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LedOn_1.Image = CType(resources.GetObject("LedOn_1.Image"), System.Drawing.Image)
        Me.LedOn_1.Location = New System.Drawing.Point(132, 48)
        Me.LedOn_1.Name = "LedOn_1"
        Me.LedOn_1.Size = New System.Drawing.Size(19, 19)
        Me.LedOn_1.TabIndex = 13
        Me.LedOn_1.TabStop = False
        Me.LedOn_1.Visible = False
        '
        'LedOn_0
        '
        Me.LedOn_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.LedOn_0.Image = CType(resources.GetObject("LedOn_0.Image"), System.Drawing.Image)
        Me.LedOn_0.Location = New System.Drawing.Point(132, 24)
        Me.LedOn_0.Name = "LedOn_0"
        Me.LedOn_0.Size = New System.Drawing.Size(19, 19)
        Me.LedOn_0.TabIndex = 14
        Me.LedOn_0.TabStop = False
        Me.LedOn_0.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(803, 24)
        Me.MainMenu1.TabIndex = 16
        '
        'MnuHelp
        '
        Me.MnuHelp.Name = "MnuHelp"
        Me.MnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.MnuHelp.Text = "Help"
        '
        'picDiagram
        '
        Me.picDiagram.Image = CType(resources.GetObject("picDiagram.Image"), System.Drawing.Image)
        Me.picDiagram.Location = New System.Drawing.Point(12, 27)
        Me.picDiagram.Name = "picDiagram"
        Me.picDiagram.Size = New System.Drawing.Size(520, 300)
        Me.picDiagram.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDiagram.TabIndex = 34
        Me.picDiagram.TabStop = False
        '
        'pnlDiagram
        '
        Me.pnlDiagram.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlDiagram.Controls.Add(Me.picDiagram)
        Me.pnlDiagram.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDiagram.Location = New System.Drawing.Point(200, 24)
        Me.pnlDiagram.Name = "pnlDiagram"
        Me.pnlDiagram.Size = New System.Drawing.Size(549, 363)
        Me.pnlDiagram.TabIndex = 36
        '
        'fr_Control
        '
        Me.fr_Control.BackColor = System.Drawing.Color.White
        Me.fr_Control.Controls.Add(Me.chk_0)
        Me.fr_Control.Controls.Add(Me.chk_1)
        Me.fr_Control.Controls.Add(Me.chk_3)
        Me.fr_Control.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.fr_Control.Location = New System.Drawing.Point(12, 36)
        Me.fr_Control.Name = "fr_Control"
        Me.fr_Control.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Control.Size = New System.Drawing.Size(181, 101)
        Me.fr_Control.TabIndex = 37
        Me.fr_Control.TabStop = False
        Me.fr_Control.Text = " control "
        '
        'K_IO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(803, 387)
        Me.Controls.Add(Me.fr_Control)
        Me.Controls.Add(Me.pnlDiagram)
        Me.Controls.Add(Me.Trigger)
        Me.Controls.Add(Me.pnlCmd)
        Me.Controls.Add(Me.fr_Outputs)
        Me.Controls.Add(Me.fr_Inputs)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(66, 118)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "K_IO"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Test of  I/O-Port"
        CType(Me.ComIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCmd.ResumeLayout(False)
        Me.pnlCmd.PerformLayout()
        Me.fr_Outputs.ResumeLayout(False)
        Me.fr_Inputs.ResumeLayout(False)
        CType(Me.LedOff_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LedOff_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LedOff_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LedOn_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LedOn_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LedOn_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.picDiagram, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDiagram.ResumeLayout(False)
        Me.fr_Control.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
