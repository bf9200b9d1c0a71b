Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class K_PART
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
	Public WithEvents LAir1 As System.Windows.Forms.TextBox
	Public WithEvents LAir2 As System.Windows.Forms.TextBox
	Public WithEvents image_4 As System.Windows.Forms.PictureBox
	Public WithEvents image_1 As System.Windows.Forms.PictureBox
	Public WithEvents image_2 As System.Windows.Forms.PictureBox
	Public WithEvents image_3 As System.Windows.Forms.PictureBox
	Public WithEvents bottle_0 As System.Windows.Forms.Label
	Public WithEvents bottle_2 As System.Windows.Forms.Label
	Public WithEvents bottle_3 As System.Windows.Forms.Label
	Public WithEvents bottle_1 As System.Windows.Forms.Label
	Public WithEvents image_5 As System.Windows.Forms.PictureBox
	Public WithEvents fr_Equip As System.Windows.Forms.GroupBox
	Public WithEvents Pxe As System.Windows.Forms.TextBox
	Public WithEvents lbProc_0 As System.Windows.Forms.Label
	Public WithEvents lbProc_1 As System.Windows.Forms.Label
	Public WithEvents lbProc_2 As System.Windows.Forms.Label
	Public WithEvents lbProc_3 As System.Windows.Forms.Label
	Public WithEvents units As System.Windows.Forms.Label
	Public WithEvents lb_0 As System.Windows.Forms.Label
	Public WithEvents lb_2 As System.Windows.Forms.Label
	Public WithEvents lb_3 As System.Windows.Forms.Label
	Public WithEvents lb_1 As System.Windows.Forms.Label
	Public WithEvents Px_1 As System.Windows.Forms.Label
	Public WithEvents Px_2 As System.Windows.Forms.Label
	Public WithEvents Px_3 As System.Windows.Forms.Label
	Public WithEvents fr_Proc As System.Windows.Forms.GroupBox
	Public WithEvents PiTxt As System.Windows.Forms.TextBox
	Public WithEvents PzTxt As System.Windows.Forms.TextBox
	Public WithEvents PiLbl As System.Windows.Forms.Label
	Public WithEvents PzLbl As System.Windows.Forms.Label
	Public WithEvents fr_Sphere As System.Windows.Forms.GroupBox
	Public WithEvents LO2 As System.Windows.Forms.TextBox
	Public WithEvents Lgas As System.Windows.Forms.TextBox
	Public WithEvents LblO2 As System.Windows.Forms.Label
	Public WithEvents Lblgas As System.Windows.Forms.Label
	Public WithEvents fr_Vol As System.Windows.Forms.GroupBox
	Public WithEvents MnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K_PART))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdCalculate = New System.Windows.Forms.Button
		Me.fr_Equip = New System.Windows.Forms.GroupBox
		Me.image_1 = New System.Windows.Forms.PictureBox
		Me.image_2 = New System.Windows.Forms.PictureBox
		Me.image_3 = New System.Windows.Forms.PictureBox
		Me.image_4 = New System.Windows.Forms.PictureBox
		Me.image_5 = New System.Windows.Forms.PictureBox
		Me.LAir1 = New System.Windows.Forms.TextBox
		Me.LAir2 = New System.Windows.Forms.TextBox
		Me.bottle_0 = New System.Windows.Forms.Label
		Me.bottle_2 = New System.Windows.Forms.Label
		Me.bottle_3 = New System.Windows.Forms.Label
		Me.bottle_1 = New System.Windows.Forms.Label
		Me.fr_Proc = New System.Windows.Forms.GroupBox
		Me.Pxe = New System.Windows.Forms.TextBox
		Me.lbProc_0 = New System.Windows.Forms.Label
		Me.lbProc_1 = New System.Windows.Forms.Label
		Me.lbProc_2 = New System.Windows.Forms.Label
		Me.lbProc_3 = New System.Windows.Forms.Label
		Me.units = New System.Windows.Forms.Label
		Me.lb_0 = New System.Windows.Forms.Label
		Me.lb_2 = New System.Windows.Forms.Label
		Me.lb_3 = New System.Windows.Forms.Label
		Me.lb_1 = New System.Windows.Forms.Label
		Me.Px_1 = New System.Windows.Forms.Label
		Me.Px_2 = New System.Windows.Forms.Label
		Me.Px_3 = New System.Windows.Forms.Label
		Me.fr_Sphere = New System.Windows.Forms.GroupBox
		Me.PiTxt = New System.Windows.Forms.TextBox
		Me.PzTxt = New System.Windows.Forms.TextBox
		Me.PiLbl = New System.Windows.Forms.Label
		Me.PzLbl = New System.Windows.Forms.Label
		Me.fr_Vol = New System.Windows.Forms.GroupBox
		Me.LO2 = New System.Windows.Forms.TextBox
		Me.Lgas = New System.Windows.Forms.TextBox
		Me.LblO2 = New System.Windows.Forms.Label
		Me.Lblgas = New System.Windows.Forms.Label
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem
		Me.pnlCmd = New System.Windows.Forms.Panel
		Me.lbNote = New System.Windows.Forms.Label
		Me.fr_Equip.SuspendLayout()
		CType(Me.image_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.image_2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.image_3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.image_4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.image_5, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fr_Proc.SuspendLayout()
		Me.fr_Sphere.SuspendLayout()
		Me.fr_Vol.SuspendLayout()
		Me.MainMenu1.SuspendLayout()
		Me.pnlCmd.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdCalculate
		'
		Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalculate.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.cmdCalculate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.cmdCalculate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
		Me.cmdCalculate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalculate.Image = CType(resources.GetObject("cmdCalculate.Image"), System.Drawing.Image)
		Me.cmdCalculate.Location = New System.Drawing.Point(6, 6)
		Me.cmdCalculate.Name = "cmdCalculate"
		Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalculate.Size = New System.Drawing.Size(42, 42)
		Me.cmdCalculate.TabIndex = 1
		Me.cmdCalculate.TabStop = False
		Me.cmdCalculate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdCalculate, " calculate  (enter-key) ")
		Me.cmdCalculate.UseVisualStyleBackColor = False
		'
		'fr_Equip
		'
		Me.fr_Equip.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.fr_Equip.Controls.Add(Me.image_1)
		Me.fr_Equip.Controls.Add(Me.image_2)
		Me.fr_Equip.Controls.Add(Me.image_3)
		Me.fr_Equip.Controls.Add(Me.image_4)
		Me.fr_Equip.Controls.Add(Me.image_5)
		Me.fr_Equip.Controls.Add(Me.LAir1)
		Me.fr_Equip.Controls.Add(Me.LAir2)
		Me.fr_Equip.Controls.Add(Me.bottle_0)
		Me.fr_Equip.Controls.Add(Me.bottle_2)
		Me.fr_Equip.Controls.Add(Me.bottle_3)
		Me.fr_Equip.Controls.Add(Me.bottle_1)
		Me.fr_Equip.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_Equip.Location = New System.Drawing.Point(12, 40)
		Me.fr_Equip.Name = "fr_Equip"
		Me.fr_Equip.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fr_Equip.Size = New System.Drawing.Size(461, 174)
		Me.fr_Equip.TabIndex = 31
		Me.fr_Equip.TabStop = False
		Me.fr_Equip.Text = " Equipment "
		'
		'image_1
		'
		Me.image_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.image_1.Image = CType(resources.GetObject("image_1.Image"), System.Drawing.Image)
		Me.image_1.Location = New System.Drawing.Point(173, 19)
		Me.image_1.Name = "image_1"
		Me.image_1.Size = New System.Drawing.Size(280, 150)
		Me.image_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.image_1.TabIndex = 7
		Me.image_1.TabStop = False
		Me.image_1.Visible = False
		'
		'image_2
		'
		Me.image_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.image_2.Image = CType(resources.GetObject("image_2.Image"), System.Drawing.Image)
		Me.image_2.Location = New System.Drawing.Point(173, 19)
		Me.image_2.Name = "image_2"
		Me.image_2.Size = New System.Drawing.Size(280, 150)
		Me.image_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.image_2.TabIndex = 8
		Me.image_2.TabStop = False
		Me.image_2.Visible = False
		'
		'image_3
		'
		Me.image_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.image_3.Image = CType(resources.GetObject("image_3.Image"), System.Drawing.Image)
		Me.image_3.Location = New System.Drawing.Point(173, 19)
		Me.image_3.Name = "image_3"
		Me.image_3.Size = New System.Drawing.Size(280, 150)
		Me.image_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.image_3.TabIndex = 9
		Me.image_3.TabStop = False
		Me.image_3.Visible = False
		'
		'image_4
		'
		Me.image_4.Cursor = System.Windows.Forms.Cursors.Default
		Me.image_4.Image = CType(resources.GetObject("image_4.Image"), System.Drawing.Image)
		Me.image_4.Location = New System.Drawing.Point(173, 19)
		Me.image_4.Name = "image_4"
		Me.image_4.Size = New System.Drawing.Size(280, 150)
		Me.image_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.image_4.TabIndex = 6
		Me.image_4.TabStop = False
		Me.image_4.Visible = False
		'
		'image_5
		'
		Me.image_5.Cursor = System.Windows.Forms.Cursors.Default
		Me.image_5.Image = CType(resources.GetObject("image_5.Image"), System.Drawing.Image)
		Me.image_5.Location = New System.Drawing.Point(173, 19)
		Me.image_5.Name = "image_5"
		Me.image_5.Size = New System.Drawing.Size(280, 150)
		Me.image_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.image_5.TabIndex = 12
		Me.image_5.TabStop = False
		Me.image_5.Visible = False
		'
		'LAir1
		'
		Me.LAir1.AcceptsReturn = True
		Me.LAir1.BackColor = System.Drawing.Color.White
		Me.LAir1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.LAir1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LAir1.ForeColor = System.Drawing.Color.Black
		Me.LAir1.Location = New System.Drawing.Point(15, 100)
		Me.LAir1.MaxLength = 0
		Me.LAir1.Name = "LAir1"
		Me.LAir1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LAir1.Size = New System.Drawing.Size(57, 20)
		Me.LAir1.TabIndex = 4
		Me.LAir1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.LAir1.Visible = False
		'
		'LAir2
		'
		Me.LAir2.AcceptsReturn = True
		Me.LAir2.BackColor = System.Drawing.Color.White
		Me.LAir2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.LAir2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LAir2.ForeColor = System.Drawing.Color.Black
		Me.LAir2.Location = New System.Drawing.Point(15, 132)
		Me.LAir2.MaxLength = 0
		Me.LAir2.Name = "LAir2"
		Me.LAir2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LAir2.Size = New System.Drawing.Size(57, 20)
		Me.LAir2.TabIndex = 5
		Me.LAir2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.LAir2.Visible = False
		'
		'bottle_0
		'
		Me.bottle_0.BackColor = System.Drawing.Color.Transparent
		Me.bottle_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.bottle_0.ForeColor = System.Drawing.Color.Black
		Me.bottle_0.Location = New System.Drawing.Point(78, 32)
		Me.bottle_0.Name = "bottle_0"
		Me.bottle_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.bottle_0.Size = New System.Drawing.Size(95, 20)
		Me.bottle_0.TabIndex = 7
		Me.bottle_0.Text = "fuel gas"
		Me.bottle_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.bottle_0.Visible = False
		'
		'bottle_2
		'
		Me.bottle_2.BackColor = System.Drawing.Color.Transparent
		Me.bottle_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.bottle_2.ForeColor = System.Drawing.Color.Black
		Me.bottle_2.Location = New System.Drawing.Point(78, 100)
		Me.bottle_2.Name = "bottle_2"
		Me.bottle_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.bottle_2.Size = New System.Drawing.Size(95, 20)
		Me.bottle_2.TabIndex = 9
		Me.bottle_2.Text = "% V/V    O2 in air"
		Me.bottle_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.bottle_2.Visible = False
		'
		'bottle_3
		'
		Me.bottle_3.BackColor = System.Drawing.Color.Transparent
		Me.bottle_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.bottle_3.ForeColor = System.Drawing.Color.Black
		Me.bottle_3.Location = New System.Drawing.Point(78, 132)
		Me.bottle_3.Name = "bottle_3"
		Me.bottle_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.bottle_3.Size = New System.Drawing.Size(95, 20)
		Me.bottle_3.TabIndex = 10
		Me.bottle_3.Text = "% V/V    O2 in air"
		Me.bottle_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.bottle_3.Visible = False
		'
		'bottle_1
		'
		Me.bottle_1.BackColor = System.Drawing.Color.Transparent
		Me.bottle_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.bottle_1.ForeColor = System.Drawing.Color.Black
		Me.bottle_1.Location = New System.Drawing.Point(78, 64)
		Me.bottle_1.Name = "bottle_1"
		Me.bottle_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.bottle_1.Size = New System.Drawing.Size(95, 20)
		Me.bottle_1.TabIndex = 11
		Me.bottle_1.Text = "inert gas"
		Me.bottle_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.bottle_1.Visible = False
		'
		'fr_Proc
		'
		Me.fr_Proc.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.fr_Proc.Controls.Add(Me.Pxe)
		Me.fr_Proc.Controls.Add(Me.lbProc_0)
		Me.fr_Proc.Controls.Add(Me.lbProc_1)
		Me.fr_Proc.Controls.Add(Me.lbProc_2)
		Me.fr_Proc.Controls.Add(Me.lbProc_3)
		Me.fr_Proc.Controls.Add(Me.units)
		Me.fr_Proc.Controls.Add(Me.lb_0)
		Me.fr_Proc.Controls.Add(Me.lb_2)
		Me.fr_Proc.Controls.Add(Me.lb_3)
		Me.fr_Proc.Controls.Add(Me.lb_1)
		Me.fr_Proc.Controls.Add(Me.Px_1)
		Me.fr_Proc.Controls.Add(Me.Px_2)
		Me.fr_Proc.Controls.Add(Me.Px_3)
		Me.fr_Proc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_Proc.Location = New System.Drawing.Point(489, 40)
		Me.fr_Proc.Name = "fr_Proc"
		Me.fr_Proc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fr_Proc.Size = New System.Drawing.Size(241, 174)
		Me.fr_Proc.TabIndex = 30
		Me.fr_Proc.TabStop = False
		Me.fr_Proc.Text = "Procedure"
		'
		'Pxe
		'
		Me.Pxe.AcceptsReturn = True
		Me.Pxe.BackColor = System.Drawing.Color.White
		Me.Pxe.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Pxe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pxe.ForeColor = System.Drawing.Color.Black
		Me.Pxe.Location = New System.Drawing.Point(172, 24)
		Me.Pxe.MaxLength = 0
		Me.Pxe.Name = "Pxe"
		Me.Pxe.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Pxe.Size = New System.Drawing.Size(57, 20)
		Me.Pxe.TabIndex = 6
		Me.Pxe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbProc_0
		'
		Me.lbProc_0.BackColor = System.Drawing.Color.Transparent
		Me.lbProc_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbProc_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lbProc_0.Location = New System.Drawing.Point(12, 24)
		Me.lbProc_0.Name = "lbProc_0"
		Me.lbProc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbProc_0.Size = New System.Drawing.Size(129, 20)
		Me.lbProc_0.TabIndex = 12
		Me.lbProc_0.Text = "1. evacuate to "
		Me.lbProc_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbProc_1
		'
		Me.lbProc_1.BackColor = System.Drawing.Color.Transparent
		Me.lbProc_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbProc_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lbProc_1.Location = New System.Drawing.Point(12, 54)
		Me.lbProc_1.Name = "lbProc_1"
		Me.lbProc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbProc_1.Size = New System.Drawing.Size(129, 20)
		Me.lbProc_1.TabIndex = 13
		Me.lbProc_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbProc_2
		'
		Me.lbProc_2.BackColor = System.Drawing.Color.Transparent
		Me.lbProc_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbProc_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lbProc_2.Location = New System.Drawing.Point(12, 84)
		Me.lbProc_2.Name = "lbProc_2"
		Me.lbProc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbProc_2.Size = New System.Drawing.Size(129, 20)
		Me.lbProc_2.TabIndex = 14
		Me.lbProc_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbProc_3
		'
		Me.lbProc_3.BackColor = System.Drawing.Color.Transparent
		Me.lbProc_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbProc_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lbProc_3.Location = New System.Drawing.Point(12, 114)
		Me.lbProc_3.Name = "lbProc_3"
		Me.lbProc_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbProc_3.Size = New System.Drawing.Size(129, 20)
		Me.lbProc_3.TabIndex = 15
		Me.lbProc_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'units
		'
		Me.units.BackColor = System.Drawing.Color.Transparent
		Me.units.Cursor = System.Windows.Forms.Cursors.Default
		Me.units.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.units.Location = New System.Drawing.Point(172, 144)
		Me.units.Name = "units"
		Me.units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.units.Size = New System.Drawing.Size(57, 20)
		Me.units.TabIndex = 16
		Me.units.Text = "bar (abs.)"
		Me.units.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lb_0
		'
		Me.lb_0.BackColor = System.Drawing.Color.Transparent
		Me.lb_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lb_0.Location = New System.Drawing.Point(140, 24)
		Me.lb_0.Name = "lb_0"
		Me.lb_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lb_0.Size = New System.Drawing.Size(25, 20)
		Me.lb_0.TabIndex = 17
		Me.lb_0.Text = "Pe"
		Me.lb_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lb_2
		'
		Me.lb_2.BackColor = System.Drawing.Color.Transparent
		Me.lb_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lb_2.Location = New System.Drawing.Point(140, 84)
		Me.lb_2.Name = "lb_2"
		Me.lb_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lb_2.Size = New System.Drawing.Size(25, 20)
		Me.lb_2.TabIndex = 18
		Me.lb_2.Tag = ""
		Me.lb_2.Text = "Pn"
		Me.lb_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lb_3
		'
		Me.lb_3.BackColor = System.Drawing.Color.Transparent
		Me.lb_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lb_3.Location = New System.Drawing.Point(140, 114)
		Me.lb_3.Name = "lb_3"
		Me.lb_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lb_3.Size = New System.Drawing.Size(25, 20)
		Me.lb_3.TabIndex = 19
		Me.lb_3.Text = "Pk"
		Me.lb_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lb_1
		'
		Me.lb_1.BackColor = System.Drawing.Color.Transparent
		Me.lb_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lb_1.Location = New System.Drawing.Point(140, 54)
		Me.lb_1.Name = "lb_1"
		Me.lb_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lb_1.Size = New System.Drawing.Size(25, 20)
		Me.lb_1.TabIndex = 20
		Me.lb_1.Text = "Pg"
		Me.lb_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Px_1
		'
		Me.Px_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(227, Byte), Integer))
		Me.Px_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Px_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Px_1.ForeColor = System.Drawing.Color.Black
		Me.Px_1.Location = New System.Drawing.Point(172, 54)
		Me.Px_1.Name = "Px_1"
		Me.Px_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Px_1.Size = New System.Drawing.Size(57, 20)
		Me.Px_1.TabIndex = 21
		Me.Px_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Px_2
		'
		Me.Px_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(227, Byte), Integer))
		Me.Px_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Px_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Px_2.ForeColor = System.Drawing.Color.Black
		Me.Px_2.Location = New System.Drawing.Point(172, 84)
		Me.Px_2.Name = "Px_2"
		Me.Px_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Px_2.Size = New System.Drawing.Size(57, 20)
		Me.Px_2.TabIndex = 22
		Me.Px_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Px_3
		'
		Me.Px_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(227, Byte), Integer))
		Me.Px_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Px_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Px_3.ForeColor = System.Drawing.Color.Black
		Me.Px_3.Location = New System.Drawing.Point(172, 114)
		Me.Px_3.Name = "Px_3"
		Me.Px_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Px_3.Size = New System.Drawing.Size(57, 20)
		Me.Px_3.TabIndex = 23
		Me.Px_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Px_3.Visible = False
		'
		'fr_Sphere
		'
		Me.fr_Sphere.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.fr_Sphere.Controls.Add(Me.PiTxt)
		Me.fr_Sphere.Controls.Add(Me.PzTxt)
		Me.fr_Sphere.Controls.Add(Me.PiLbl)
		Me.fr_Sphere.Controls.Add(Me.PzLbl)
		Me.fr_Sphere.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_Sphere.Location = New System.Drawing.Point(295, 231)
		Me.fr_Sphere.Name = "fr_Sphere"
		Me.fr_Sphere.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fr_Sphere.Size = New System.Drawing.Size(178, 82)
		Me.fr_Sphere.TabIndex = 29
		Me.fr_Sphere.TabStop = False
		Me.fr_Sphere.Text = " Sphere "
		'
		'PiTxt
		'
		Me.PiTxt.AcceptsReturn = True
		Me.PiTxt.BackColor = System.Drawing.Color.White
		Me.PiTxt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.PiTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PiTxt.ForeColor = System.Drawing.Color.Black
		Me.PiTxt.Location = New System.Drawing.Point(15, 24)
		Me.PiTxt.MaxLength = 0
		Me.PiTxt.Name = "PiTxt"
		Me.PiTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PiTxt.Size = New System.Drawing.Size(57, 20)
		Me.PiTxt.TabIndex = 2
		Me.PiTxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'PzTxt
		'
		Me.PzTxt.AcceptsReturn = True
		Me.PzTxt.BackColor = System.Drawing.Color.White
		Me.PzTxt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.PzTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PzTxt.ForeColor = System.Drawing.Color.Black
		Me.PzTxt.Location = New System.Drawing.Point(15, 50)
		Me.PzTxt.MaxLength = 0
		Me.PzTxt.Name = "PzTxt"
		Me.PzTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PzTxt.Size = New System.Drawing.Size(57, 20)
		Me.PzTxt.TabIndex = 3
		Me.PzTxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.PzTxt.Visible = False
		'
		'PiLbl
		'
		Me.PiLbl.BackColor = System.Drawing.Color.Transparent
		Me.PiLbl.Cursor = System.Windows.Forms.Cursors.Default
		Me.PiLbl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.PiLbl.Location = New System.Drawing.Point(82, 24)
		Me.PiLbl.Name = "PiLbl"
		Me.PiLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PiLbl.Size = New System.Drawing.Size(90, 20)
		Me.PiLbl.TabIndex = 24
		Me.PiLbl.Text = "bar (abs.)     Pi"
		Me.PiLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'PzLbl
		'
		Me.PzLbl.BackColor = System.Drawing.Color.Transparent
		Me.PzLbl.Cursor = System.Windows.Forms.Cursors.Default
		Me.PzLbl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.PzLbl.Location = New System.Drawing.Point(82, 50)
		Me.PzLbl.Name = "PzLbl"
		Me.PzLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PzLbl.Size = New System.Drawing.Size(90, 20)
		Me.PzLbl.TabIndex = 34
		Me.PzLbl.Text = "bar (abs.)     Pz"
		Me.PzLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.PzLbl.Visible = False
		'
		'fr_Vol
		'
		Me.fr_Vol.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.fr_Vol.Controls.Add(Me.LO2)
		Me.fr_Vol.Controls.Add(Me.Lgas)
		Me.fr_Vol.Controls.Add(Me.LblO2)
		Me.fr_Vol.Controls.Add(Me.Lblgas)
		Me.fr_Vol.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_Vol.Location = New System.Drawing.Point(12, 231)
		Me.fr_Vol.Name = "fr_Vol"
		Me.fr_Vol.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fr_Vol.Size = New System.Drawing.Size(183, 82)
		Me.fr_Vol.TabIndex = 28
		Me.fr_Vol.TabStop = False
		Me.fr_Vol.Text = " Test conditions "
		'
		'LO2
		'
		Me.LO2.AcceptsReturn = True
		Me.LO2.BackColor = System.Drawing.Color.White
		Me.LO2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.LO2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LO2.ForeColor = System.Drawing.Color.Black
		Me.LO2.Location = New System.Drawing.Point(15, 50)
		Me.LO2.MaxLength = 0
		Me.LO2.Name = "LO2"
		Me.LO2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LO2.Size = New System.Drawing.Size(57, 20)
		Me.LO2.TabIndex = 1
		Me.LO2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.LO2.Visible = False
		'
		'Lgas
		'
		Me.Lgas.AcceptsReturn = True
		Me.Lgas.BackColor = System.Drawing.Color.White
		Me.Lgas.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Lgas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Lgas.ForeColor = System.Drawing.Color.Black
		Me.Lgas.Location = New System.Drawing.Point(15, 24)
		Me.Lgas.MaxLength = 0
		Me.Lgas.Name = "Lgas"
		Me.Lgas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Lgas.Size = New System.Drawing.Size(57, 20)
		Me.Lgas.TabIndex = 0
		Me.Lgas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.Lgas.Visible = False
		'
		'LblO2
		'
		Me.LblO2.BackColor = System.Drawing.Color.Transparent
		Me.LblO2.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.LblO2.Location = New System.Drawing.Point(82, 50)
		Me.LblO2.Name = "LblO2"
		Me.LblO2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblO2.Size = New System.Drawing.Size(95, 20)
		Me.LblO2.TabIndex = 33
		Me.LblO2.Text = "% V/V    oxygen"
		Me.LblO2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.LblO2.Visible = False
		'
		'Lblgas
		'
		Me.Lblgas.BackColor = System.Drawing.Color.Transparent
		Me.Lblgas.Cursor = System.Windows.Forms.Cursors.Default
		Me.Lblgas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Lblgas.Location = New System.Drawing.Point(82, 24)
		Me.Lblgas.Name = "Lblgas"
		Me.Lblgas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Lblgas.Size = New System.Drawing.Size(95, 20)
		Me.Lblgas.TabIndex = 32
		Me.Lblgas.Text = "% V/V    fuel gas"
		Me.Lblgas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Lblgas.Visible = False
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuHelp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(797, 24)
		Me.MainMenu1.TabIndex = 37
		'
		'MnuHelp
		'
		Me.MnuHelp.Name = "MnuHelp"
		Me.MnuHelp.Size = New System.Drawing.Size(44, 20)
		Me.MnuHelp.Text = "Help"
		'
		'pnlCmd
		'
		Me.pnlCmd.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
		Me.pnlCmd.Controls.Add(Me.cmdCalculate)
		Me.pnlCmd.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlCmd.Dock = System.Windows.Forms.DockStyle.Right
		Me.pnlCmd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlCmd.Location = New System.Drawing.Point(743, 24)
		Me.pnlCmd.Name = "pnlCmd"
		Me.pnlCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pnlCmd.Size = New System.Drawing.Size(54, 305)
		Me.pnlCmd.TabIndex = 38
		'
		'lbNote
		'
		Me.lbNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lbNote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lbNote.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbNote.ForeColor = System.Drawing.Color.Black
		Me.lbNote.Location = New System.Drawing.Point(489, 236)
		Me.lbNote.Name = "lbNote"
		Me.lbNote.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbNote.Size = New System.Drawing.Size(241, 20)
		Me.lbNote.TabIndex = 39
		Me.lbNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lbNote.Visible = False
		'
		'K_PART
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(797, 329)
		Me.Controls.Add(Me.lbNote)
		Me.Controls.Add(Me.pnlCmd)
		Me.Controls.Add(Me.fr_Equip)
		Me.Controls.Add(Me.fr_Proc)
		Me.Controls.Add(Me.fr_Sphere)
		Me.Controls.Add(Me.fr_Vol)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.ForeColor = System.Drawing.Color.Black
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(36, 114)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "K_PART"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.fr_Equip.ResumeLayout(False)
		Me.fr_Equip.PerformLayout()
		CType(Me.image_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.image_2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.image_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.image_4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.image_5, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fr_Proc.ResumeLayout(False)
		Me.fr_Proc.PerformLayout()
		Me.fr_Sphere.ResumeLayout(False)
		Me.fr_Sphere.PerformLayout()
		Me.fr_Vol.ResumeLayout(False)
		Me.fr_Vol.PerformLayout()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.pnlCmd.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents pnlCmd As System.Windows.Forms.Panel
	Public WithEvents cmdCalculate As System.Windows.Forms.Button
	Public WithEvents lbNote As System.Windows.Forms.Label
#End Region 
End Class
