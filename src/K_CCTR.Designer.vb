<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K_CCTR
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
	Public WithEvents MnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K_CCTR))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCalculate = New System.Windows.Forms.Button
        Me.pnlCmd = New System.Windows.Forms.Panel
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.Pnl_Result = New System.Windows.Forms.Panel
        Me.R_Unit = New System.Windows.Forms.Label
        Me.R_Desc = New System.Windows.Forms.Label
        Me.Result = New System.Windows.Forms.Label
        Me._Pnl_Inp_2 = New System.Windows.Forms.Panel
        Me._Txt_2 = New System.Windows.Forms.TextBox
        Me._Unit_2 = New System.Windows.Forms.Label
        Me._Des_2 = New System.Windows.Forms.Label
        Me._Pnl_Inp_3 = New System.Windows.Forms.Panel
        Me._Txt_3 = New System.Windows.Forms.TextBox
        Me._Unit_3 = New System.Windows.Forms.Label
        Me._Des_3 = New System.Windows.Forms.Label
        Me._Pnl_Inp_4 = New System.Windows.Forms.Panel
        Me._Txt_4 = New System.Windows.Forms.TextBox
        Me._Unit_4 = New System.Windows.Forms.Label
        Me._Des_4 = New System.Windows.Forms.Label
        Me.Lbl_Error = New System.Windows.Forms.Label
        Me.Lbl_Note = New System.Windows.Forms.Label
        Me.pnlInfo = New System.Windows.Forms.GroupBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me._Lbl_Info_1 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me._Lbl_Info_2 = New System.Windows.Forms.Label
        Me._Lbl_Info_3 = New System.Windows.Forms.Label
        Me.cbo_convert = New System.Windows.Forms.ComboBox
        Me.txt_convert = New System.Windows.Forms.TextBox
        Me.result_convert = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.pnlCmd.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.Pnl_Result.SuspendLayout()
        Me._Pnl_Inp_2.SuspendLayout()
        Me._Pnl_Inp_3.SuspendLayout()
        Me._Pnl_Inp_4.SuspendLayout()
        Me.pnlInfo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        Me.cmdCalculate.TabIndex = 2
        Me.cmdCalculate.TabStop = False
        Me.cmdCalculate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdCalculate, " calculate  (enter-key) ")
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        'pnlCmd
        '
        Me.pnlCmd.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.pnlCmd.Controls.Add(Me.cmdCalculate)
        Me.pnlCmd.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlCmd.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCmd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCmd.Location = New System.Drawing.Point(570, 24)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlCmd.Size = New System.Drawing.Size(54, 341)
        Me.pnlCmd.TabIndex = 19
        Me.pnlCmd.TabStop = True
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(624, 24)
        Me.MainMenu1.TabIndex = 29
        '
        'MnuHelp
        '
        Me.MnuHelp.Name = "MnuHelp"
        Me.MnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.MnuHelp.Text = "Help"
        '
        'Pnl_Result
        '
        Me.Pnl_Result.BackColor = System.Drawing.Color.Transparent
        Me.Pnl_Result.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pnl_Result.Controls.Add(Me.R_Unit)
        Me.Pnl_Result.Controls.Add(Me.R_Desc)
        Me.Pnl_Result.Controls.Add(Me.Result)
        Me.Pnl_Result.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pnl_Result.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Pnl_Result.Location = New System.Drawing.Point(249, 115)
        Me.Pnl_Result.Name = "Pnl_Result"
        Me.Pnl_Result.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pnl_Result.Size = New System.Drawing.Size(285, 31)
        Me.Pnl_Result.TabIndex = 41
        Me.Pnl_Result.TabStop = True
        '
        'R_Unit
        '
        Me.R_Unit.BackColor = System.Drawing.Color.Transparent
        Me.R_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.R_Unit.ForeColor = System.Drawing.Color.Black
        Me.R_Unit.Location = New System.Drawing.Point(210, 4)
        Me.R_Unit.Name = "R_Unit"
        Me.R_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.R_Unit.Size = New System.Drawing.Size(70, 20)
        Me.R_Unit.TabIndex = 38
        Me.R_Unit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'R_Desc
        '
        Me.R_Desc.BackColor = System.Drawing.Color.Transparent
        Me.R_Desc.Cursor = System.Windows.Forms.Cursors.Default
        Me.R_Desc.ForeColor = System.Drawing.Color.Black
        Me.R_Desc.Location = New System.Drawing.Point(8, 4)
        Me.R_Desc.Name = "R_Desc"
        Me.R_Desc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.R_Desc.Size = New System.Drawing.Size(110, 20)
        Me.R_Desc.TabIndex = 37
        Me.R_Desc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Result
        '
        Me.Result.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.Result.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Result.Cursor = System.Windows.Forms.Cursors.Default
        Me.Result.ForeColor = System.Drawing.Color.Black
        Me.Result.Location = New System.Drawing.Point(135, 4)
        Me.Result.Name = "Result"
        Me.Result.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Result.Size = New System.Drawing.Size(65, 20)
        Me.Result.TabIndex = 36
        Me.Result.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_Pnl_Inp_2
        '
        Me._Pnl_Inp_2.BackColor = System.Drawing.Color.Transparent
        Me._Pnl_Inp_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Pnl_Inp_2.Controls.Add(Me._Txt_2)
        Me._Pnl_Inp_2.Controls.Add(Me._Unit_2)
        Me._Pnl_Inp_2.Controls.Add(Me._Des_2)
        Me._Pnl_Inp_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Pnl_Inp_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Pnl_Inp_2.Location = New System.Drawing.Point(249, 19)
        Me._Pnl_Inp_2.Name = "_Pnl_Inp_2"
        Me._Pnl_Inp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Pnl_Inp_2.Size = New System.Drawing.Size(285, 31)
        Me._Pnl_Inp_2.TabIndex = 39
        Me._Pnl_Inp_2.TabStop = True
        Me._Pnl_Inp_2.Visible = False
        '
        '_Txt_2
        '
        Me._Txt_2.AcceptsReturn = True
        Me._Txt_2.BackColor = System.Drawing.Color.White
        Me._Txt_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_2.ForeColor = System.Drawing.Color.Black
        Me._Txt_2.Location = New System.Drawing.Point(135, 4)
        Me._Txt_2.MaxLength = 0
        Me._Txt_2.Name = "_Txt_2"
        Me._Txt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_2.Size = New System.Drawing.Size(65, 20)
        Me._Txt_2.TabIndex = 5
        Me._Txt_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._Txt_2.Visible = False
        '
        '_Unit_2
        '
        Me._Unit_2.BackColor = System.Drawing.Color.Transparent
        Me._Unit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Unit_2.ForeColor = System.Drawing.Color.Black
        Me._Unit_2.Location = New System.Drawing.Point(210, 4)
        Me._Unit_2.Name = "_Unit_2"
        Me._Unit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Unit_2.Size = New System.Drawing.Size(70, 20)
        Me._Unit_2.TabIndex = 31
        Me._Unit_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._Unit_2.Visible = False
        '
        '_Des_2
        '
        Me._Des_2.BackColor = System.Drawing.Color.Transparent
        Me._Des_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Des_2.ForeColor = System.Drawing.Color.Black
        Me._Des_2.Location = New System.Drawing.Point(8, 4)
        Me._Des_2.Name = "_Des_2"
        Me._Des_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Des_2.Size = New System.Drawing.Size(110, 20)
        Me._Des_2.TabIndex = 30
        Me._Des_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Des_2.Visible = False
        '
        '_Pnl_Inp_3
        '
        Me._Pnl_Inp_3.BackColor = System.Drawing.Color.Transparent
        Me._Pnl_Inp_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Pnl_Inp_3.Controls.Add(Me._Txt_3)
        Me._Pnl_Inp_3.Controls.Add(Me._Unit_3)
        Me._Pnl_Inp_3.Controls.Add(Me._Des_3)
        Me._Pnl_Inp_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Pnl_Inp_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Pnl_Inp_3.Location = New System.Drawing.Point(249, 51)
        Me._Pnl_Inp_3.Name = "_Pnl_Inp_3"
        Me._Pnl_Inp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Pnl_Inp_3.Size = New System.Drawing.Size(285, 31)
        Me._Pnl_Inp_3.TabIndex = 38
        Me._Pnl_Inp_3.TabStop = True
        Me._Pnl_Inp_3.Visible = False
        '
        '_Txt_3
        '
        Me._Txt_3.AcceptsReturn = True
        Me._Txt_3.BackColor = System.Drawing.Color.White
        Me._Txt_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_3.ForeColor = System.Drawing.Color.Black
        Me._Txt_3.Location = New System.Drawing.Point(135, 4)
        Me._Txt_3.MaxLength = 0
        Me._Txt_3.Name = "_Txt_3"
        Me._Txt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_3.Size = New System.Drawing.Size(65, 20)
        Me._Txt_3.TabIndex = 7
        Me._Txt_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._Txt_3.Visible = False
        '
        '_Unit_3
        '
        Me._Unit_3.BackColor = System.Drawing.Color.Transparent
        Me._Unit_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Unit_3.ForeColor = System.Drawing.Color.Black
        Me._Unit_3.Location = New System.Drawing.Point(210, 4)
        Me._Unit_3.Name = "_Unit_3"
        Me._Unit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Unit_3.Size = New System.Drawing.Size(70, 20)
        Me._Unit_3.TabIndex = 28
        Me._Unit_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._Unit_3.Visible = False
        '
        '_Des_3
        '
        Me._Des_3.BackColor = System.Drawing.Color.Transparent
        Me._Des_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Des_3.ForeColor = System.Drawing.Color.Black
        Me._Des_3.Location = New System.Drawing.Point(8, 4)
        Me._Des_3.Name = "_Des_3"
        Me._Des_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Des_3.Size = New System.Drawing.Size(110, 20)
        Me._Des_3.TabIndex = 27
        Me._Des_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Des_3.Visible = False
        '
        '_Pnl_Inp_4
        '
        Me._Pnl_Inp_4.BackColor = System.Drawing.Color.Transparent
        Me._Pnl_Inp_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Pnl_Inp_4.Controls.Add(Me._Txt_4)
        Me._Pnl_Inp_4.Controls.Add(Me._Unit_4)
        Me._Pnl_Inp_4.Controls.Add(Me._Des_4)
        Me._Pnl_Inp_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Pnl_Inp_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Pnl_Inp_4.Location = New System.Drawing.Point(249, 83)
        Me._Pnl_Inp_4.Name = "_Pnl_Inp_4"
        Me._Pnl_Inp_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Pnl_Inp_4.Size = New System.Drawing.Size(285, 31)
        Me._Pnl_Inp_4.TabIndex = 37
        Me._Pnl_Inp_4.TabStop = True
        Me._Pnl_Inp_4.Visible = False
        '
        '_Txt_4
        '
        Me._Txt_4.AcceptsReturn = True
        Me._Txt_4.BackColor = System.Drawing.Color.White
        Me._Txt_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_4.ForeColor = System.Drawing.Color.Black
        Me._Txt_4.Location = New System.Drawing.Point(135, 4)
        Me._Txt_4.MaxLength = 0
        Me._Txt_4.Name = "_Txt_4"
        Me._Txt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_4.Size = New System.Drawing.Size(65, 20)
        Me._Txt_4.TabIndex = 9
        Me._Txt_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._Txt_4.Visible = False
        '
        '_Unit_4
        '
        Me._Unit_4.BackColor = System.Drawing.Color.Transparent
        Me._Unit_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Unit_4.ForeColor = System.Drawing.Color.Black
        Me._Unit_4.Location = New System.Drawing.Point(210, 4)
        Me._Unit_4.Name = "_Unit_4"
        Me._Unit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Unit_4.Size = New System.Drawing.Size(70, 20)
        Me._Unit_4.TabIndex = 25
        Me._Unit_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._Unit_4.Visible = False
        '
        '_Des_4
        '
        Me._Des_4.BackColor = System.Drawing.Color.Transparent
        Me._Des_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Des_4.ForeColor = System.Drawing.Color.Black
        Me._Des_4.Location = New System.Drawing.Point(8, 4)
        Me._Des_4.Name = "_Des_4"
        Me._Des_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Des_4.Size = New System.Drawing.Size(110, 20)
        Me._Des_4.TabIndex = 24
        Me._Des_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Des_4.Visible = False
        '
        'Lbl_Error
        '
        Me.Lbl_Error.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.Lbl_Error.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Error.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Error.Location = New System.Drawing.Point(249, 152)
        Me.Lbl_Error.Name = "Lbl_Error"
        Me.Lbl_Error.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Error.Size = New System.Drawing.Size(285, 20)
        Me.Lbl_Error.TabIndex = 42
        Me.Lbl_Error.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_Error.Visible = False
        '
        'Lbl_Note
        '
        Me.Lbl_Note.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Note.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Note.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Note.Location = New System.Drawing.Point(249, 152)
        Me.Lbl_Note.Name = "Lbl_Note"
        Me.Lbl_Note.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Note.Size = New System.Drawing.Size(285, 20)
        Me.Lbl_Note.TabIndex = 43
        Me.Lbl_Note.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_Note.Visible = False
        '
        'pnlInfo
        '
        Me.pnlInfo.BackColor = System.Drawing.SystemColors.Window
        Me.pnlInfo.Controls.Add(Me.RadioButton3)
        Me.pnlInfo.Controls.Add(Me.RadioButton2)
        Me.pnlInfo.Controls.Add(Me._Lbl_Info_1)
        Me.pnlInfo.Controls.Add(Me.Lbl_Error)
        Me.pnlInfo.Controls.Add(Me.RadioButton1)
        Me.pnlInfo.Controls.Add(Me.Lbl_Note)
        Me.pnlInfo.Controls.Add(Me._Lbl_Info_2)
        Me.pnlInfo.Controls.Add(Me.Pnl_Result)
        Me.pnlInfo.Controls.Add(Me._Lbl_Info_3)
        Me.pnlInfo.Controls.Add(Me._Pnl_Inp_2)
        Me.pnlInfo.Controls.Add(Me._Pnl_Inp_3)
        Me.pnlInfo.Controls.Add(Me._Pnl_Inp_4)
        Me.pnlInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlInfo.Location = New System.Drawing.Point(12, 32)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlInfo.Size = New System.Drawing.Size(551, 250)
        Me.pnlInfo.TabIndex = 44
        Me.pnlInfo.TabStop = False
        '
        'RadioButton3
        '
        Me.RadioButton3.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.RadioButton3.Location = New System.Drawing.Point(16, 118)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(223, 25)
        Me.RadioButton3.TabIndex = 53
        Me.RadioButton3.Text = "Kmax:  influence of initial pressure  Pi"
        Me.RadioButton3.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.RadioButton2.Location = New System.Drawing.Point(16, 86)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(223, 25)
        Me.RadioButton2.TabIndex = 52
        Me.RadioButton2.Text = "Pmax:  influence of initial pressure  Pi"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        '_Lbl_Info_1
        '
        Me._Lbl_Info_1.BackColor = System.Drawing.Color.Transparent
        Me._Lbl_Info_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Lbl_Info_1.ForeColor = System.Drawing.Color.Black
        Me._Lbl_Info_1.Location = New System.Drawing.Point(302, 180)
        Me._Lbl_Info_1.Name = "_Lbl_Info_1"
        Me._Lbl_Info_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl_Info_1.Size = New System.Drawing.Size(232, 20)
        Me._Lbl_Info_1.TabIndex = 17
        Me._Lbl_Info_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(16, 54)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(223, 25)
        Me.RadioButton1.TabIndex = 51
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Pmax:  influence of temperature  T"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        '_Lbl_Info_2
        '
        Me._Lbl_Info_2.BackColor = System.Drawing.Color.Transparent
        Me._Lbl_Info_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Lbl_Info_2.ForeColor = System.Drawing.Color.Black
        Me._Lbl_Info_2.Location = New System.Drawing.Point(302, 200)
        Me._Lbl_Info_2.Name = "_Lbl_Info_2"
        Me._Lbl_Info_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl_Info_2.Size = New System.Drawing.Size(232, 20)
        Me._Lbl_Info_2.TabIndex = 16
        Me._Lbl_Info_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Lbl_Info_3
        '
        Me._Lbl_Info_3.BackColor = System.Drawing.Color.Transparent
        Me._Lbl_Info_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Lbl_Info_3.ForeColor = System.Drawing.Color.Black
        Me._Lbl_Info_3.Location = New System.Drawing.Point(302, 220)
        Me._Lbl_Info_3.Name = "_Lbl_Info_3"
        Me._Lbl_Info_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Lbl_Info_3.Size = New System.Drawing.Size(232, 20)
        Me._Lbl_Info_3.TabIndex = 15
        Me._Lbl_Info_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbo_convert
        '
        Me.cbo_convert.BackColor = System.Drawing.Color.White
        Me.cbo_convert.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbo_convert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_convert.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo_convert.ForeColor = System.Drawing.Color.Black
        Me.cbo_convert.Location = New System.Drawing.Point(16, 20)
        Me.cbo_convert.MaxDropDownItems = 22
        Me.cbo_convert.Name = "cbo_convert"
        Me.cbo_convert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbo_convert.Size = New System.Drawing.Size(223, 24)
        Me.cbo_convert.TabIndex = 45
        '
        'txt_convert
        '
        Me.txt_convert.AcceptsReturn = True
        Me.txt_convert.BackColor = System.Drawing.Color.White
        Me.txt_convert.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_convert.ForeColor = System.Drawing.Color.Black
        Me.txt_convert.Location = New System.Drawing.Point(270, 22)
        Me.txt_convert.MaxLength = 0
        Me.txt_convert.Name = "txt_convert"
        Me.txt_convert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_convert.Size = New System.Drawing.Size(65, 20)
        Me.txt_convert.TabIndex = 46
        Me.txt_convert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'result_convert
        '
        Me.result_convert.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.result_convert.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.result_convert.Cursor = System.Windows.Forms.Cursors.Default
        Me.result_convert.ForeColor = System.Drawing.Color.Black
        Me.result_convert.Location = New System.Drawing.Point(365, 22)
        Me.result_convert.Name = "result_convert"
        Me.result_convert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.result_convert.Size = New System.Drawing.Size(105, 20)
        Me.result_convert.TabIndex = 47
        Me.result_convert.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbo_convert)
        Me.GroupBox1.Controls.Add(Me.result_convert)
        Me.GroupBox1.Controls.Add(Me.txt_convert)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(12, 296)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(551, 57)
        Me.GroupBox1.TabIndex = 48
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " convert "
        '
        'K_CCTR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(624, 365)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.pnlInfo)
        Me.Controls.Add(Me.pnlCmd)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(18, 97)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "K_CCTR"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Calculator"
        Me.pnlCmd.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Pnl_Result.ResumeLayout(False)
        Me._Pnl_Inp_2.ResumeLayout(False)
        Me._Pnl_Inp_2.PerformLayout()
        Me._Pnl_Inp_3.ResumeLayout(False)
        Me._Pnl_Inp_3.PerformLayout()
        Me._Pnl_Inp_4.ResumeLayout(False)
        Me._Pnl_Inp_4.PerformLayout()
        Me.pnlInfo.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdCalculate As System.Windows.Forms.Button
	Public WithEvents Pnl_Result As System.Windows.Forms.Panel
	Public WithEvents R_Unit As System.Windows.Forms.Label
	Public WithEvents R_Desc As System.Windows.Forms.Label
	Public WithEvents Result As System.Windows.Forms.Label
	Public WithEvents _Pnl_Inp_2 As System.Windows.Forms.Panel
	Public WithEvents _Txt_2 As System.Windows.Forms.TextBox
	Public WithEvents _Unit_2 As System.Windows.Forms.Label
	Public WithEvents _Des_2 As System.Windows.Forms.Label
	Public WithEvents _Pnl_Inp_3 As System.Windows.Forms.Panel
	Public WithEvents _Txt_3 As System.Windows.Forms.TextBox
	Public WithEvents _Unit_3 As System.Windows.Forms.Label
	Public WithEvents _Des_3 As System.Windows.Forms.Label
	Public WithEvents _Pnl_Inp_4 As System.Windows.Forms.Panel
	Public WithEvents _Txt_4 As System.Windows.Forms.TextBox
	Public WithEvents _Unit_4 As System.Windows.Forms.Label
	Public WithEvents _Des_4 As System.Windows.Forms.Label
	Public WithEvents Lbl_Error As System.Windows.Forms.Label
	Public WithEvents Lbl_Note As System.Windows.Forms.Label
	Public WithEvents pnlInfo As System.Windows.Forms.GroupBox
	Public WithEvents _Lbl_Info_1 As System.Windows.Forms.Label
	Public WithEvents _Lbl_Info_2 As System.Windows.Forms.Label
	Public WithEvents _Lbl_Info_3 As System.Windows.Forms.Label
    Public WithEvents cbo_convert As System.Windows.Forms.ComboBox
    Public WithEvents txt_convert As System.Windows.Forms.TextBox
    Public WithEvents result_convert As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
#End Region 
End Class
