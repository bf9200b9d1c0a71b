<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K_NEXT
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K_NEXT))
        Me.pnlInfo = New System.Windows.Forms.Panel
        Me.pic_open = New System.Windows.Forms.PictureBox
        Me.pic_wait = New System.Windows.Forms.PictureBox
        Me.pic_ignition = New System.Windows.Forms.PictureBox
        Me.prg_Wait = New System.Windows.Forms.ProgressBar
        Me.lbn_Pu = New System.Windows.Forms.Label
        Me.lbn_Tu = New System.Windows.Forms.Label
        Me.txt_Pu = New System.Windows.Forms.TextBox
        Me.txt_Tu = New System.Windows.Forms.TextBox
        Me.lbn_P1 = New System.Windows.Forms.Label
        Me.pic_attention = New System.Windows.Forms.PictureBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lbn_P2 = New System.Windows.Forms.Label
        Me.pic_question = New System.Windows.Forms.PictureBox
        Me.pic_no_connection = New System.Windows.Forms.PictureBox
        Me.lb_Msg = New System.Windows.Forms.Label
        Me.lb_P2 = New System.Windows.Forms.Label
        Me.lb_P1 = New System.Windows.Forms.Label
        Me.cmdStart = New System.Windows.Forms.Button
        Me.CboSource = New System.Windows.Forms.ComboBox
        Me.Lbn_ignition = New System.Windows.Forms.Label
        Me.Trigger = New System.Windows.Forms.Label
        Me.cboXpar = New System.Windows.Forms.ComboBox
        Me.lbn_Xpar = New System.Windows.Forms.Label
        Me.cboSeries = New System.Windows.Forms.ComboBox
        Me.lbn_series = New System.Windows.Forms.Label
        Me.cbog20 = New System.Windows.Forms.ComboBox
        Me.lbn_g20l = New System.Windows.Forms.Label
        Me.cbogm3 = New System.Windows.Forms.ComboBox
        Me.lbn_conc = New System.Windows.Forms.Label
        Me.cboTv = New System.Windows.Forms.ComboBox
        Me.lbn_Tv = New System.Windows.Forms.Label
        Me.lbn_IE = New System.Windows.Forms.Label
        Me.cboVol = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CboWire = New System.Windows.Forms.ComboBox
        Me.IE_none = New System.Windows.Forms.Label
        Me.IE_Perm = New System.Windows.Forms.Label
        Me.CboCond = New System.Windows.Forms.ComboBox
        Me.CboChem = New System.Windows.Forms.ComboBox
        Me.pnlInfo.SuspendLayout()
        CType(Me.pic_open, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_wait, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_ignition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_attention, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_question, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_no_connection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlInfo
        '
        Me.pnlInfo.BackColor = System.Drawing.Color.Transparent
        Me.pnlInfo.Controls.Add(Me.pic_open)
        Me.pnlInfo.Controls.Add(Me.pic_wait)
        Me.pnlInfo.Controls.Add(Me.pic_ignition)
        Me.pnlInfo.Controls.Add(Me.prg_Wait)
        Me.pnlInfo.Controls.Add(Me.lbn_Pu)
        Me.pnlInfo.Controls.Add(Me.lbn_Tu)
        Me.pnlInfo.Controls.Add(Me.txt_Pu)
        Me.pnlInfo.Controls.Add(Me.txt_Tu)
        Me.pnlInfo.Controls.Add(Me.lbn_P1)
        Me.pnlInfo.Controls.Add(Me.pic_attention)
        Me.pnlInfo.Controls.Add(Me.cmdCancel)
        Me.pnlInfo.Controls.Add(Me.lbn_P2)
        Me.pnlInfo.Controls.Add(Me.pic_question)
        Me.pnlInfo.Controls.Add(Me.pic_no_connection)
        Me.pnlInfo.Controls.Add(Me.lb_Msg)
        Me.pnlInfo.Controls.Add(Me.lb_P2)
        Me.pnlInfo.Controls.Add(Me.lb_P1)
        Me.pnlInfo.Controls.Add(Me.cmdStart)
        Me.pnlInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlInfo.ForeColor = System.Drawing.Color.Black
        Me.pnlInfo.Location = New System.Drawing.Point(0, 66)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlInfo.Size = New System.Drawing.Size(934, 90)
        Me.pnlInfo.TabIndex = 0
        Me.pnlInfo.TabStop = True
        '
        'pic_open
        '
        Me.pic_open.BackColor = System.Drawing.Color.Transparent
        Me.pic_open.Cursor = System.Windows.Forms.Cursors.Default
        Me.pic_open.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pic_open.Image = CType(resources.GetObject("pic_open.Image"), System.Drawing.Image)
        Me.pic_open.Location = New System.Drawing.Point(12, 34)
        Me.pic_open.Name = "pic_open"
        Me.pic_open.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pic_open.Size = New System.Drawing.Size(27, 25)
        Me.pic_open.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic_open.TabIndex = 61
        Me.pic_open.TabStop = False
        Me.pic_open.Visible = False
        '
        'pic_wait
        '
        Me.pic_wait.BackColor = System.Drawing.Color.Transparent
        Me.pic_wait.Cursor = System.Windows.Forms.Cursors.Default
        Me.pic_wait.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pic_wait.Image = CType(resources.GetObject("pic_wait.Image"), System.Drawing.Image)
        Me.pic_wait.Location = New System.Drawing.Point(12, 34)
        Me.pic_wait.Name = "pic_wait"
        Me.pic_wait.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pic_wait.Size = New System.Drawing.Size(13, 26)
        Me.pic_wait.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic_wait.TabIndex = 60
        Me.pic_wait.TabStop = False
        Me.pic_wait.Visible = False
        '
        'pic_ignition
        '
        Me.pic_ignition.BackColor = System.Drawing.Color.Transparent
        Me.pic_ignition.Cursor = System.Windows.Forms.Cursors.Default
        Me.pic_ignition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pic_ignition.Image = CType(resources.GetObject("pic_ignition.Image"), System.Drawing.Image)
        Me.pic_ignition.Location = New System.Drawing.Point(12, 34)
        Me.pic_ignition.Name = "pic_ignition"
        Me.pic_ignition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pic_ignition.Size = New System.Drawing.Size(25, 25)
        Me.pic_ignition.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic_ignition.TabIndex = 25
        Me.pic_ignition.TabStop = False
        Me.pic_ignition.Visible = False
        '
        'prg_Wait
        '
        Me.prg_Wait.Location = New System.Drawing.Point(420, 68)
        Me.prg_Wait.Name = "prg_Wait"
        Me.prg_Wait.Size = New System.Drawing.Size(312, 15)
        Me.prg_Wait.TabIndex = 4
        '
        'lbn_Pu
        '
        Me.lbn_Pu.BackColor = System.Drawing.Color.Transparent
        Me.lbn_Pu.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbn_Pu.ForeColor = System.Drawing.Color.White
        Me.lbn_Pu.Location = New System.Drawing.Point(335, 10)
        Me.lbn_Pu.Name = "lbn_Pu"
        Me.lbn_Pu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbn_Pu.Size = New System.Drawing.Size(65, 17)
        Me.lbn_Pu.TabIndex = 11
        Me.lbn_Pu.Text = "[mbar]"
        Me.lbn_Pu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbn_Tu
        '
        Me.lbn_Tu.BackColor = System.Drawing.Color.Transparent
        Me.lbn_Tu.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbn_Tu.ForeColor = System.Drawing.Color.White
        Me.lbn_Tu.Location = New System.Drawing.Point(250, 10)
        Me.lbn_Tu.Name = "lbn_Tu"
        Me.lbn_Tu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbn_Tu.Size = New System.Drawing.Size(65, 17)
        Me.lbn_Tu.TabIndex = 10
        Me.lbn_Tu.Text = "[°C]"
        Me.lbn_Tu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_Pu
        '
        Me.txt_Pu.BackColor = System.Drawing.Color.White
        Me.txt_Pu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_Pu.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Pu.ForeColor = System.Drawing.Color.Black
        Me.txt_Pu.Location = New System.Drawing.Point(335, 35)
        Me.txt_Pu.MaxLength = 40
        Me.txt_Pu.Name = "txt_Pu"
        Me.txt_Pu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Pu.Size = New System.Drawing.Size(65, 25)
        Me.txt_Pu.TabIndex = 3
        Me.txt_Pu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txt_Pu, " ambient pressure ")
        '
        'txt_Tu
        '
        Me.txt_Tu.BackColor = System.Drawing.Color.White
        Me.txt_Tu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_Tu.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Tu.ForeColor = System.Drawing.Color.Black
        Me.txt_Tu.Location = New System.Drawing.Point(250, 35)
        Me.txt_Tu.MaxLength = 40
        Me.txt_Tu.Name = "txt_Tu"
        Me.txt_Tu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Tu.Size = New System.Drawing.Size(65, 25)
        Me.txt_Tu.TabIndex = 2
        Me.txt_Tu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txt_Tu, " temperature of vessel ")
        '
        'lbn_P1
        '
        Me.lbn_P1.BackColor = System.Drawing.Color.Transparent
        Me.lbn_P1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbn_P1.ForeColor = System.Drawing.Color.White
        Me.lbn_P1.Location = New System.Drawing.Point(80, 10)
        Me.lbn_P1.Name = "lbn_P1"
        Me.lbn_P1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbn_P1.Size = New System.Drawing.Size(65, 17)
        Me.lbn_P1.TabIndex = 8
        Me.lbn_P1.Text = "[bar abs]"
        Me.lbn_P1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pic_attention
        '
        Me.pic_attention.BackColor = System.Drawing.Color.Transparent
        Me.pic_attention.Cursor = System.Windows.Forms.Cursors.Default
        Me.pic_attention.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pic_attention.Image = CType(resources.GetObject("pic_attention.Image"), System.Drawing.Image)
        Me.pic_attention.Location = New System.Drawing.Point(12, 34)
        Me.pic_attention.Name = "pic_attention"
        Me.pic_attention.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pic_attention.Size = New System.Drawing.Size(9, 26)
        Me.pic_attention.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic_attention.TabIndex = 24
        Me.pic_attention.TabStop = False
        Me.pic_attention.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(872, 25)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(42, 42)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdCancel, " cancel  (esc-key) ")
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'lbn_P2
        '
        Me.lbn_P2.BackColor = System.Drawing.Color.Transparent
        Me.lbn_P2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbn_P2.ForeColor = System.Drawing.Color.White
        Me.lbn_P2.Location = New System.Drawing.Point(165, 10)
        Me.lbn_P2.Name = "lbn_P2"
        Me.lbn_P2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbn_P2.Size = New System.Drawing.Size(65, 17)
        Me.lbn_P2.TabIndex = 9
        Me.lbn_P2.Text = "[bar abs]"
        Me.lbn_P2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pic_question
        '
        Me.pic_question.BackColor = System.Drawing.Color.Transparent
        Me.pic_question.Cursor = System.Windows.Forms.Cursors.Default
        Me.pic_question.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pic_question.Image = CType(resources.GetObject("pic_question.Image"), System.Drawing.Image)
        Me.pic_question.Location = New System.Drawing.Point(12, 34)
        Me.pic_question.Name = "pic_question"
        Me.pic_question.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pic_question.Size = New System.Drawing.Size(32, 28)
        Me.pic_question.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic_question.TabIndex = 23
        Me.pic_question.TabStop = False
        Me.pic_question.Visible = False
        '
        'pic_no_connection
        '
        Me.pic_no_connection.BackColor = System.Drawing.Color.Transparent
        Me.pic_no_connection.Cursor = System.Windows.Forms.Cursors.Default
        Me.pic_no_connection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pic_no_connection.Image = CType(resources.GetObject("pic_no_connection.Image"), System.Drawing.Image)
        Me.pic_no_connection.Location = New System.Drawing.Point(12, 34)
        Me.pic_no_connection.Name = "pic_no_connection"
        Me.pic_no_connection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pic_no_connection.Size = New System.Drawing.Size(36, 13)
        Me.pic_no_connection.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic_no_connection.TabIndex = 22
        Me.pic_no_connection.TabStop = False
        '
        'lb_Msg
        '
        Me.lb_Msg.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lb_Msg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lb_Msg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_Msg.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Msg.ForeColor = System.Drawing.Color.Black
        Me.lb_Msg.Location = New System.Drawing.Point(420, 35)
        Me.lb_Msg.Name = "lb_Msg"
        Me.lb_Msg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_Msg.Size = New System.Drawing.Size(312, 25)
        Me.lb_Msg.TabIndex = 5
        Me.lb_Msg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_P2
        '
        Me.lb_P2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lb_P2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lb_P2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_P2.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_P2.ForeColor = System.Drawing.Color.Black
        Me.lb_P2.Location = New System.Drawing.Point(165, 35)
        Me.lb_P2.Name = "lb_P2"
        Me.lb_P2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_P2.Size = New System.Drawing.Size(65, 25)
        Me.lb_P2.TabIndex = 7
        Me.lb_P2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_P1
        '
        Me.lb_P1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lb_P1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lb_P1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_P1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_P1.ForeColor = System.Drawing.Color.Black
        Me.lb_P1.Location = New System.Drawing.Point(80, 35)
        Me.lb_P1.Name = "lb_P1"
        Me.lb_P1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_P1.Size = New System.Drawing.Size(65, 25)
        Me.lb_P1.TabIndex = 6
        Me.lb_P1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdStart.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdStart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Image = CType(resources.GetObject("cmdStart.Image"), System.Drawing.Image)
        Me.cmdStart.Location = New System.Drawing.Point(750, 25)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(108, 42)
        Me.cmdStart.TabIndex = 0
        Me.cmdStart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdStart, " start test  (enter key) ")
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'CboSource
        '
        Me.CboSource.BackColor = System.Drawing.Color.White
        Me.CboSource.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSource.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSource.ForeColor = System.Drawing.Color.Black
        Me.CboSource.Location = New System.Drawing.Point(669, 27)
        Me.CboSource.Name = "CboSource"
        Me.CboSource.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboSource.Size = New System.Drawing.Size(245, 25)
        Me.CboSource.TabIndex = 63
        '
        'Lbn_ignition
        '
        Me.Lbn_ignition.AutoEllipsis = True
        Me.Lbn_ignition.BackColor = System.Drawing.Color.Transparent
        Me.Lbn_ignition.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbn_ignition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbn_ignition.ForeColor = System.Drawing.Color.Black
        Me.Lbn_ignition.Location = New System.Drawing.Point(669, 4)
        Me.Lbn_ignition.Name = "Lbn_ignition"
        Me.Lbn_ignition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbn_ignition.Size = New System.Drawing.Size(245, 17)
        Me.Lbn_ignition.TabIndex = 62
        Me.Lbn_ignition.Text = "ignition source"
        Me.Lbn_ignition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Trigger
        '
        Me.Trigger.BackColor = System.Drawing.Color.Yellow
        Me.Trigger.Cursor = System.Windows.Forms.Cursors.Default
        Me.Trigger.ForeColor = System.Drawing.Color.Black
        Me.Trigger.Location = New System.Drawing.Point(2, 2)
        Me.Trigger.Name = "Trigger"
        Me.Trigger.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Trigger.Size = New System.Drawing.Size(13, 13)
        Me.Trigger.TabIndex = 1
        Me.Trigger.Visible = False
        '
        'cboXpar
        '
        Me.cboXpar.BackColor = System.Drawing.Color.White
        Me.cboXpar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboXpar.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboXpar.ForeColor = System.Drawing.Color.Black
        Me.cboXpar.Location = New System.Drawing.Point(365, 27)
        Me.cboXpar.Name = "cboXpar"
        Me.cboXpar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboXpar.Size = New System.Drawing.Size(80, 25)
        Me.cboXpar.TabIndex = 2
        '
        'lbn_Xpar
        '
        Me.lbn_Xpar.BackColor = System.Drawing.Color.Transparent
        Me.lbn_Xpar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbn_Xpar.ForeColor = System.Drawing.Color.Black
        Me.lbn_Xpar.Location = New System.Drawing.Point(365, 4)
        Me.lbn_Xpar.Name = "lbn_Xpar"
        Me.lbn_Xpar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbn_Xpar.Size = New System.Drawing.Size(80, 17)
        Me.lbn_Xpar.TabIndex = 10
        Me.lbn_Xpar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboSeries
        '
        Me.cboSeries.BackColor = System.Drawing.Color.White
        Me.cboSeries.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSeries.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSeries.ForeColor = System.Drawing.Color.Black
        Me.cboSeries.Location = New System.Drawing.Point(80, 27)
        Me.cboSeries.Name = "cboSeries"
        Me.cboSeries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSeries.Size = New System.Drawing.Size(80, 25)
        Me.cboSeries.TabIndex = 6
        '
        'lbn_series
        '
        Me.lbn_series.BackColor = System.Drawing.Color.Transparent
        Me.lbn_series.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbn_series.ForeColor = System.Drawing.Color.Black
        Me.lbn_series.Location = New System.Drawing.Point(80, 4)
        Me.lbn_series.Name = "lbn_series"
        Me.lbn_series.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbn_series.Size = New System.Drawing.Size(80, 17)
        Me.lbn_series.TabIndex = 7
        Me.lbn_series.Text = "series"
        Me.lbn_series.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbog20
        '
        Me.cbog20.BackColor = System.Drawing.Color.White
        Me.cbog20.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbog20.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbog20.ForeColor = System.Drawing.Color.Black
        Me.cbog20.Location = New System.Drawing.Point(270, 27)
        Me.cbog20.Name = "cbog20"
        Me.cbog20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbog20.Size = New System.Drawing.Size(80, 25)
        Me.cbog20.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cbog20, " concentration for 20-l-sphere ")
        '
        'lbn_g20l
        '
        Me.lbn_g20l.BackColor = System.Drawing.Color.Transparent
        Me.lbn_g20l.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbn_g20l.ForeColor = System.Drawing.Color.Black
        Me.lbn_g20l.Location = New System.Drawing.Point(270, 4)
        Me.lbn_g20l.Name = "lbn_g20l"
        Me.lbn_g20l.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbn_g20l.Size = New System.Drawing.Size(80, 17)
        Me.lbn_g20l.TabIndex = 9
        Me.lbn_g20l.Text = "[g/20 l]"
        Me.lbn_g20l.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbogm3
        '
        Me.cbogm3.BackColor = System.Drawing.Color.White
        Me.cbogm3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbogm3.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbogm3.ForeColor = System.Drawing.Color.Black
        Me.cbogm3.Location = New System.Drawing.Point(175, 27)
        Me.cbogm3.Name = "cbogm3"
        Me.cbogm3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbogm3.Size = New System.Drawing.Size(80, 25)
        Me.cbogm3.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cbogm3, " concentration normalized to 1m3-vessel  ")
        '
        'lbn_conc
        '
        Me.lbn_conc.BackColor = System.Drawing.Color.Transparent
        Me.lbn_conc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbn_conc.ForeColor = System.Drawing.Color.Black
        Me.lbn_conc.Location = New System.Drawing.Point(175, 4)
        Me.lbn_conc.Name = "lbn_conc"
        Me.lbn_conc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbn_conc.Size = New System.Drawing.Size(80, 17)
        Me.lbn_conc.TabIndex = 8
        Me.lbn_conc.Text = "[g/m3]"
        Me.lbn_conc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboTv
        '
        Me.cboTv.BackColor = System.Drawing.Color.White
        Me.cboTv.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTv.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTv.ForeColor = System.Drawing.Color.Black
        Me.cboTv.Location = New System.Drawing.Point(460, 27)
        Me.cboTv.Name = "cboTv"
        Me.cboTv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTv.Size = New System.Drawing.Size(80, 25)
        Me.cboTv.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cboTv, " ignition delay time ")
        '
        'lbn_Tv
        '
        Me.lbn_Tv.BackColor = System.Drawing.Color.Transparent
        Me.lbn_Tv.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbn_Tv.ForeColor = System.Drawing.Color.Black
        Me.lbn_Tv.Location = New System.Drawing.Point(460, 4)
        Me.lbn_Tv.Name = "lbn_Tv"
        Me.lbn_Tv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbn_Tv.Size = New System.Drawing.Size(80, 17)
        Me.lbn_Tv.TabIndex = 11
        Me.lbn_Tv.Text = "tv [ms]"
        Me.lbn_Tv.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbn_IE
        '
        Me.lbn_IE.BackColor = System.Drawing.Color.Transparent
        Me.lbn_IE.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbn_IE.ForeColor = System.Drawing.Color.Black
        Me.lbn_IE.Location = New System.Drawing.Point(558, 4)
        Me.lbn_IE.Name = "lbn_IE"
        Me.lbn_IE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbn_IE.Size = New System.Drawing.Size(93, 17)
        Me.lbn_IE.TabIndex = 12
        Me.lbn_IE.Text = "IE [J]"
        Me.lbn_IE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboVol
        '
        Me.cboVol.BackColor = System.Drawing.Color.White
        Me.cboVol.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboVol.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVol.ForeColor = System.Drawing.Color.Black
        Me.cboVol.Location = New System.Drawing.Point(175, 27)
        Me.cboVol.Name = "cboVol"
        Me.cboVol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboVol.Size = New System.Drawing.Size(80, 25)
        Me.cboVol.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.cboVol, " gas concentration ")
        '
        'CboWire
        '
        Me.CboWire.BackColor = System.Drawing.Color.White
        Me.CboWire.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboWire.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboWire.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboWire.ForeColor = System.Drawing.Color.Black
        Me.CboWire.Location = New System.Drawing.Point(558, 27)
        Me.CboWire.Name = "CboWire"
        Me.CboWire.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboWire.Size = New System.Drawing.Size(93, 25)
        Me.CboWire.TabIndex = 65
        Me.CboWire.Visible = False
        '
        'IE_none
        '
        Me.IE_none.AutoEllipsis = True
        Me.IE_none.BackColor = System.Drawing.Color.Gainsboro
        Me.IE_none.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IE_none.Cursor = System.Windows.Forms.Cursors.Default
        Me.IE_none.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IE_none.ForeColor = System.Drawing.Color.Black
        Me.IE_none.Location = New System.Drawing.Point(558, 27)
        Me.IE_none.Name = "IE_none"
        Me.IE_none.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IE_none.Size = New System.Drawing.Size(93, 25)
        Me.IE_none.TabIndex = 68
        Me.IE_none.Text = "0"
        Me.IE_none.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.IE_none.Visible = False
        '
        'IE_Perm
        '
        Me.IE_Perm.AutoEllipsis = True
        Me.IE_Perm.BackColor = System.Drawing.Color.Gainsboro
        Me.IE_Perm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IE_Perm.Cursor = System.Windows.Forms.Cursors.Default
        Me.IE_Perm.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IE_Perm.ForeColor = System.Drawing.Color.Black
        Me.IE_Perm.Location = New System.Drawing.Point(558, 27)
        Me.IE_Perm.Name = "IE_Perm"
        Me.IE_Perm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IE_Perm.Size = New System.Drawing.Size(93, 25)
        Me.IE_Perm.TabIndex = 67
        Me.IE_Perm.Text = "10"
        Me.IE_Perm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.IE_Perm.Visible = False
        '
        'CboCond
        '
        Me.CboCond.BackColor = System.Drawing.Color.White
        Me.CboCond.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboCond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCond.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboCond.ForeColor = System.Drawing.Color.Black
        Me.CboCond.Location = New System.Drawing.Point(558, 27)
        Me.CboCond.Name = "CboCond"
        Me.CboCond.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboCond.Size = New System.Drawing.Size(93, 25)
        Me.CboCond.TabIndex = 66
        Me.CboCond.Visible = False
        '
        'CboChem
        '
        Me.CboChem.BackColor = System.Drawing.Color.White
        Me.CboChem.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboChem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboChem.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboChem.ForeColor = System.Drawing.Color.Black
        Me.CboChem.Location = New System.Drawing.Point(558, 27)
        Me.CboChem.Name = "CboChem"
        Me.CboChem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboChem.Size = New System.Drawing.Size(93, 25)
        Me.CboChem.TabIndex = 64
        Me.CboChem.Visible = False
        '
        'K_NEXT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(934, 156)
        Me.ControlBox = False
        Me.Controls.Add(Me.CboWire)
        Me.Controls.Add(Me.IE_none)
        Me.Controls.Add(Me.IE_Perm)
        Me.Controls.Add(Me.CboCond)
        Me.Controls.Add(Me.CboChem)
        Me.Controls.Add(Me.CboSource)
        Me.Controls.Add(Me.cbogm3)
        Me.Controls.Add(Me.Lbn_ignition)
        Me.Controls.Add(Me.cboVol)
        Me.Controls.Add(Me.lbn_IE)
        Me.Controls.Add(Me.cboTv)
        Me.Controls.Add(Me.lbn_Tv)
        Me.Controls.Add(Me.cboXpar)
        Me.Controls.Add(Me.lbn_Xpar)
        Me.Controls.Add(Me.cboSeries)
        Me.Controls.Add(Me.lbn_series)
        Me.Controls.Add(Me.cbog20)
        Me.Controls.Add(Me.lbn_g20l)
        Me.Controls.Add(Me.lbn_conc)
        Me.Controls.Add(Me.Trigger)
        Me.Controls.Add(Me.pnlInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "K_NEXT"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Next Test"
        Me.pnlInfo.ResumeLayout(False)
        Me.pnlInfo.PerformLayout()
        CType(Me.pic_open, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_wait, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_ignition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_attention, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_question, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_no_connection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents pnlInfo As System.Windows.Forms.Panel
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Public WithEvents pic_ignition As System.Windows.Forms.PictureBox
    Public WithEvents pic_attention As System.Windows.Forms.PictureBox
    Public WithEvents pic_question As System.Windows.Forms.PictureBox
    Public WithEvents pic_no_connection As System.Windows.Forms.PictureBox
    Public WithEvents lb_Msg As System.Windows.Forms.Label
    Public WithEvents lb_P2 As System.Windows.Forms.Label
    Public WithEvents lb_P1 As System.Windows.Forms.Label
    Public WithEvents lbn_P2 As System.Windows.Forms.Label
    Public WithEvents lbn_P1 As System.Windows.Forms.Label
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents Trigger As System.Windows.Forms.Label
    Public WithEvents cboXpar As System.Windows.Forms.ComboBox
    Public WithEvents lbn_Xpar As System.Windows.Forms.Label
    Public WithEvents cboSeries As System.Windows.Forms.ComboBox
    Public WithEvents lbn_series As System.Windows.Forms.Label
    Public WithEvents cbog20 As System.Windows.Forms.ComboBox
    Public WithEvents lbn_g20l As System.Windows.Forms.Label
    Public WithEvents cbogm3 As System.Windows.Forms.ComboBox
    Public WithEvents lbn_conc As System.Windows.Forms.Label
    Public WithEvents cboTv As System.Windows.Forms.ComboBox
    Public WithEvents lbn_Tv As System.Windows.Forms.Label
    Public WithEvents lbn_IE As System.Windows.Forms.Label
    Public WithEvents txt_Tu As System.Windows.Forms.TextBox
    Public WithEvents lbn_Pu As System.Windows.Forms.Label
    Public WithEvents lbn_Tu As System.Windows.Forms.Label
    Public WithEvents txt_Pu As System.Windows.Forms.TextBox
    Friend WithEvents prg_Wait As System.Windows.Forms.ProgressBar
    Public WithEvents cboVol As System.Windows.Forms.ComboBox
    Public WithEvents pic_open As System.Windows.Forms.PictureBox
    Public WithEvents pic_wait As System.Windows.Forms.PictureBox
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CboSource As System.Windows.Forms.ComboBox
    Public WithEvents Lbn_ignition As System.Windows.Forms.Label
    Public WithEvents CboWire As System.Windows.Forms.ComboBox
    Public WithEvents IE_none As System.Windows.Forms.Label
    Public WithEvents IE_Perm As System.Windows.Forms.Label
    Public WithEvents CboCond As System.Windows.Forms.ComboBox
    Public WithEvents CboChem As System.Windows.Forms.ComboBox
#End Region 
End Class
