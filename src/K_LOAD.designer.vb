Partial Class K_LOAD
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TimerLoad As System.Windows.Forms.Timer
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents lbM1 As System.Windows.Forms.Label
    Friend WithEvents lbM2 As System.Windows.Forms.Label
    Friend WithEvents lbM3 As System.Windows.Forms.Label
    Friend WithEvents lbM4 As System.Windows.Forms.Label
    Friend WithEvents lbM8 As System.Windows.Forms.Label
    Friend WithEvents lbM7 As System.Windows.Forms.Label
    Friend WithEvents lbM6 As System.Windows.Forms.Label
    Friend WithEvents lbM5 As System.Windows.Forms.Label
    Public WithEvents cmdSettings As System.Windows.Forms.Button
    Friend WithEvents lbCourier As System.Windows.Forms.Label
    Friend WithEvents lbRelease As System.Windows.Forms.Label
    Friend WithEvents lbM10 As System.Windows.Forms.Label
    Friend WithEvents pnlStart As System.Windows.Forms.Panel
    Friend WithEvents lbPassword As System.Windows.Forms.Label
    Friend WithEvents lbUser As System.Windows.Forms.Label
    Public WithEvents cmdLogin As System.Windows.Forms.Button
    Friend WithEvents pnlUsers As System.Windows.Forms.Panel
    Friend WithEvents picUsers As System.Windows.Forms.PictureBox
    Public WithEvents txtUser As System.Windows.Forms.TextBox
    Public WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents chkAutomatic As System.Windows.Forms.CheckBox
    Friend WithEvents lbNote As System.Windows.Forms.Label
    Friend WithEvents picWait As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Line1 As System.Windows.Forms.Panel
    Friend WithEvents Line2 As System.Windows.Forms.Panel
    Friend WithEvents lbCnt As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K_LOAD))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.TimerLoad = New System.Windows.Forms.Timer(Me.components)
        Me.lbM1 = New System.Windows.Forms.Label()
        Me.lbM2 = New System.Windows.Forms.Label()
        Me.lbM3 = New System.Windows.Forms.Label()
        Me.lbM4 = New System.Windows.Forms.Label()
        Me.lbM8 = New System.Windows.Forms.Label()
        Me.lbM7 = New System.Windows.Forms.Label()
        Me.lbM6 = New System.Windows.Forms.Label()
        Me.lbM5 = New System.Windows.Forms.Label()
        Me.cmdSettings = New System.Windows.Forms.Button()
        Me.lbCnt = New System.Windows.Forms.Label()
        Me.lbCourier = New System.Windows.Forms.Label()
        Me.lbRelease = New System.Windows.Forms.Label()
        Me.lbM10 = New System.Windows.Forms.Label()
        Me.pnlStart = New System.Windows.Forms.Panel()
        Me.Line2 = New System.Windows.Forms.Panel()
        Me.Line1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picWait = New System.Windows.Forms.PictureBox()
        Me.lbPassword = New System.Windows.Forms.Label()
        Me.lbUser = New System.Windows.Forms.Label()
        Me.cmdLogin = New System.Windows.Forms.Button()
        Me.pnlUsers = New System.Windows.Forms.Panel()
        Me.lbNote = New System.Windows.Forms.Label()
        Me.chkAutomatic = New System.Windows.Forms.CheckBox()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.picUsers = New System.Windows.Forms.PictureBox()
        Me.pnlStart.SuspendLayout()
        CType(Me.picWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUsers.SuspendLayout()
        CType(Me.picUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.Color.Transparent
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.ForeColor = System.Drawing.Color.Black
        Me.cmdStart.Location = New System.Drawing.Point(348, 45)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(108, 32)
        Me.cmdStart.TabIndex = 0
        Me.cmdStart.Text = "Start"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'TimerLoad
        '
        Me.TimerLoad.Interval = 20
        '
        'lbM1
        '
        Me.lbM1.AutoSize = True
        Me.lbM1.BackColor = System.Drawing.Color.Transparent
        Me.lbM1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbM1.Location = New System.Drawing.Point(17, 19)
        Me.lbM1.Name = "lbM1"
        Me.lbM1.Size = New System.Drawing.Size(65, 15)
        Me.lbM1.TabIndex = 2
        Me.lbM1.Text = "Belnonor AG"
        '
        'lbM2
        '
        Me.lbM2.AutoSize = True
        Me.lbM2.BackColor = System.Drawing.Color.Transparent
        Me.lbM2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbM2.Location = New System.Drawing.Point(17, 37)
        Me.lbM2.Name = "lbM2"
        Me.lbM2.Size = New System.Drawing.Size(77, 15)
        Me.lbM2.TabIndex = 3
        Me.lbM2.Text = "Sample Street 1"
        '
        'lbM3
        '
        Me.lbM3.AutoSize = True
        Me.lbM3.BackColor = System.Drawing.Color.Transparent
        Me.lbM3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbM3.Location = New System.Drawing.Point(17, 55)
        Me.lbM3.Name = "lbM3"
        Me.lbM3.Size = New System.Drawing.Size(110, 15)
        Me.lbM3.TabIndex = 4
        Me.lbM3.Text = "CH-0000  Sampletown"
        '
        'lbM4
        '
        Me.lbM4.AutoSize = True
        Me.lbM4.BackColor = System.Drawing.Color.Transparent
        Me.lbM4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbM4.Location = New System.Drawing.Point(17, 73)
        Me.lbM4.Name = "lbM4"
        Me.lbM4.Size = New System.Drawing.Size(67, 15)
        Me.lbM4.TabIndex = 5
        Me.lbM4.Text = "Switzerland"
        '
        'lbM8
        '
        Me.lbM8.AutoSize = True
        Me.lbM8.BackColor = System.Drawing.Color.Transparent
        Me.lbM8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbM8.Location = New System.Drawing.Point(170, 73)
        Me.lbM8.Name = "lbM8"
        Me.lbM8.Size = New System.Drawing.Size(55, 15)
        Me.lbM8.TabIndex = 14
        Me.lbM8.Text = "Germany"
        '
        'lbM7
        '
        Me.lbM7.AutoSize = True
        Me.lbM7.BackColor = System.Drawing.Color.Transparent
        Me.lbM7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbM7.Location = New System.Drawing.Point(170, 55)
        Me.lbM7.Name = "lbM7"
        Me.lbM7.Size = New System.Drawing.Size(84, 15)
        Me.lbM7.TabIndex = 12
        Me.lbM7.Text = "D-00000 Othertown"
        '
        'lbM6
        '
        Me.lbM6.AutoSize = True
        Me.lbM6.BackColor = System.Drawing.Color.Transparent
        Me.lbM6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbM6.Location = New System.Drawing.Point(170, 37)
        Me.lbM6.Name = "lbM6"
        Me.lbM6.Size = New System.Drawing.Size(74, 15)
        Me.lbM6.TabIndex = 10
        Me.lbM6.Text = "Other Street 2"
        '
        'lbM5
        '
        Me.lbM5.AutoSize = True
        Me.lbM5.BackColor = System.Drawing.Color.Transparent
        Me.lbM5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbM5.Location = New System.Drawing.Point(170, 19)
        Me.lbM5.Name = "lbM5"
        Me.lbM5.Size = New System.Drawing.Size(261, 15)
        Me.lbM5.TabIndex = 8
        Me.lbM5.Text = "RALVERIO® Research+Technology Center GmbH"
        '
        'cmdSettings
        '
        Me.cmdSettings.BackColor = System.Drawing.Color.Transparent
        Me.cmdSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSettings.ForeColor = System.Drawing.Color.Black
        Me.cmdSettings.Location = New System.Drawing.Point(348, 88)
        Me.cmdSettings.Name = "cmdSettings"
        Me.cmdSettings.Size = New System.Drawing.Size(108, 32)
        Me.cmdSettings.TabIndex = 1
        Me.cmdSettings.Text = "Settings"
        Me.cmdSettings.UseVisualStyleBackColor = False
        '
        'lbCnt
        '
        Me.lbCnt.BackColor = System.Drawing.Color.Transparent
        Me.lbCnt.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCnt.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbCnt.Location = New System.Drawing.Point(348, 72)
        Me.lbCnt.Name = "lbCnt"
        Me.lbCnt.Size = New System.Drawing.Size(108, 15)
        Me.lbCnt.TabIndex = 18
        Me.lbCnt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbCnt.Visible = False
        '
        'lbCourier
        '
        Me.lbCourier.BackColor = System.Drawing.Color.Transparent
        Me.lbCourier.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCourier.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbCourier.Location = New System.Drawing.Point(15, 91)
        Me.lbCourier.Name = "lbCourier"
        Me.lbCourier.Size = New System.Drawing.Size(88, 15)
        Me.lbCourier.TabIndex = 6
        Me.lbCourier.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbCourier.Visible = False
        '
        'lbRelease
        '
        Me.lbRelease.AutoSize = True
        Me.lbRelease.BackColor = System.Drawing.Color.Transparent
        Me.lbRelease.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRelease.Location = New System.Drawing.Point(410, 124)
        Me.lbRelease.Name = "lbRelease"
        Me.lbRelease.Size = New System.Drawing.Size(31, 15)
        Me.lbRelease.TabIndex = 17
        Me.lbRelease.Text = "2501"
        '
        'lbM10
        '
        Me.lbM10.AutoSize = True
        Me.lbM10.BackColor = System.Drawing.Color.Transparent
        Me.lbM10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbM10.Location = New System.Drawing.Point(355, 124)
        Me.lbM10.Name = "lbM10"
        Me.lbM10.Size = New System.Drawing.Size(46, 15)
        Me.lbM10.TabIndex = 16
        Me.lbM10.Text = "release:"
        '
        'pnlStart
        '
        Me.pnlStart.BackColor = System.Drawing.Color.Transparent
        Me.pnlStart.Controls.Add(Me.cmdStart)
        Me.pnlStart.Controls.Add(Me.Line2)
        Me.pnlStart.Controls.Add(Me.Line1)
        Me.pnlStart.Controls.Add(Me.Label5)
        Me.pnlStart.Controls.Add(Me.Label3)
        Me.pnlStart.Controls.Add(Me.Label2)
        Me.pnlStart.Controls.Add(Me.Label1)
        Me.pnlStart.Controls.Add(Me.picWait)
        Me.pnlStart.Controls.Add(Me.lbM1)
        Me.pnlStart.Controls.Add(Me.lbM2)
        Me.pnlStart.Controls.Add(Me.lbM3)
        Me.pnlStart.Controls.Add(Me.lbRelease)
        Me.pnlStart.Controls.Add(Me.lbM4)
        Me.pnlStart.Controls.Add(Me.lbM10)
        Me.pnlStart.Controls.Add(Me.lbCourier)
        Me.pnlStart.Controls.Add(Me.cmdSettings)
        Me.pnlStart.Controls.Add(Me.lbM5)
        Me.pnlStart.Controls.Add(Me.lbM8)
        Me.pnlStart.Controls.Add(Me.lbM6)
        Me.pnlStart.Controls.Add(Me.lbM7)
        Me.pnlStart.Location = New System.Drawing.Point(0, 130)
        Me.pnlStart.Name = "pnlStart"
        Me.pnlStart.Size = New System.Drawing.Size(470, 148)
        Me.pnlStart.TabIndex = 1
        Me.pnlStart.Visible = False
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.Color.Black
        Me.Line2.Location = New System.Drawing.Point(173, 97)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(84, 1)
        Me.Line2.TabIndex = 24
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.Color.Black
        Me.Line1.Location = New System.Drawing.Point(21, 97)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(72, 1)
        Me.Line1.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(170, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 15)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "www.vendor-two.example"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(17, 124)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 15)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "www.vendor-one.example"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(170, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 15)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "info@vendor-two.example"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(17, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 15)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "info@vendor-one.example"
        '
        'picWait
        '
        Me.picWait.Image = CType(resources.GetObject("picWait.Image"), System.Drawing.Image)
        Me.picWait.Location = New System.Drawing.Point(394, 46)
        Me.picWait.Name = "picWait"
        Me.picWait.Size = New System.Drawing.Size(15, 28)
        Me.picWait.TabIndex = 18
        Me.picWait.TabStop = False
        Me.picWait.Visible = False
        '
        'lbPassword
        '
        Me.lbPassword.AutoSize = True
        Me.lbPassword.BackColor = System.Drawing.Color.Transparent
        Me.lbPassword.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPassword.Location = New System.Drawing.Point(80, 67)
        Me.lbPassword.Name = "lbPassword"
        Me.lbPassword.Size = New System.Drawing.Size(57, 15)
        Me.lbPassword.TabIndex = 10
        Me.lbPassword.Text = "Password"
        Me.lbPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbUser
        '
        Me.lbUser.AutoSize = True
        Me.lbUser.BackColor = System.Drawing.Color.Transparent
        Me.lbUser.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUser.Location = New System.Drawing.Point(80, 34)
        Me.lbUser.Name = "lbUser"
        Me.lbUser.Size = New System.Drawing.Size(60, 15)
        Me.lbUser.TabIndex = 8
        Me.lbUser.Text = "Username"
        Me.lbUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdLogin
        '
        Me.cmdLogin.BackColor = System.Drawing.Color.Transparent
        Me.cmdLogin.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLogin.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLogin.ForeColor = System.Drawing.Color.Black
        Me.cmdLogin.Location = New System.Drawing.Point(348, 31)
        Me.cmdLogin.Name = "cmdLogin"
        Me.cmdLogin.Size = New System.Drawing.Size(108, 32)
        Me.cmdLogin.TabIndex = 4
        Me.cmdLogin.Text = "Login"
        Me.cmdLogin.UseVisualStyleBackColor = False
        Me.cmdLogin.Visible = False
        '
        'pnlUsers
        '
        Me.pnlUsers.BackColor = System.Drawing.Color.Transparent
        Me.pnlUsers.Controls.Add(Me.lbNote)
        Me.pnlUsers.Controls.Add(Me.chkAutomatic)
        Me.pnlUsers.Controls.Add(Me.txtUser)
        Me.pnlUsers.Controls.Add(Me.txtPassword)
        Me.pnlUsers.Controls.Add(Me.picUsers)
        Me.pnlUsers.Controls.Add(Me.cmdLogin)
        Me.pnlUsers.Controls.Add(Me.lbUser)
        Me.pnlUsers.Controls.Add(Me.lbPassword)
        Me.pnlUsers.Controls.Add(Me.lbCnt)
        Me.pnlUsers.Location = New System.Drawing.Point(0, 130)
        Me.pnlUsers.Name = "pnlUsers"
        Me.pnlUsers.Size = New System.Drawing.Size(470, 148)
        Me.pnlUsers.TabIndex = 0
        Me.pnlUsers.Visible = False
        '
        'lbNote
        '
        Me.lbNote.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbNote.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbNote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNote.Location = New System.Drawing.Point(0, 124)
        Me.lbNote.Name = "lbNote"
        Me.lbNote.Size = New System.Drawing.Size(470, 24)
        Me.lbNote.TabIndex = 20
        Me.lbNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbNote.Visible = False
        '
        'chkAutomatic
        '
        Me.chkAutomatic.AutoSize = True
        Me.chkAutomatic.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutomatic.Location = New System.Drawing.Point(154, 95)
        Me.chkAutomatic.Name = "chkAutomatic"
        Me.chkAutomatic.Size = New System.Drawing.Size(106, 19)
        Me.chkAutomatic.TabIndex = 19
        Me.chkAutomatic.Text = "automatic start"
        Me.chkAutomatic.UseVisualStyleBackColor = True
        Me.chkAutomatic.Visible = False
        '
        'txtUser
        '
        Me.txtUser.AcceptsReturn = True
        Me.txtUser.BackColor = System.Drawing.Color.White
        Me.txtUser.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUser.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUser.ForeColor = System.Drawing.Color.Black
        Me.txtUser.Location = New System.Drawing.Point(154, 31)
        Me.txtUser.MaxLength = 0
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(136, 23)
        Me.txtUser.TabIndex = 1
        Me.txtUser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = True
        Me.txtPassword.BackColor = System.Drawing.Color.White
        Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPassword.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.ForeColor = System.Drawing.Color.Black
        Me.txtPassword.Location = New System.Drawing.Point(154, 64)
        Me.txtPassword.MaxLength = 0
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(136, 23)
        Me.txtPassword.TabIndex = 2
        Me.txtPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPassword.UseSystemPasswordChar = True
        Me.txtPassword.WordWrap = False
        '
        'picUsers
        '
        Me.picUsers.Image = CType(resources.GetObject("picUsers.Image"), System.Drawing.Image)
        Me.picUsers.Location = New System.Drawing.Point(18, 38)
        Me.picUsers.Name = "picUsers"
        Me.picUsers.Size = New System.Drawing.Size(47, 45)
        Me.picUsers.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picUsers.TabIndex = 11
        Me.picUsers.TabStop = False
        '
        'K_LOAD
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(180, Byte), CType(222, Byte), CType(220, Byte))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(469, 278)
        Me.Controls.Add(Me.pnlUsers)
        Me.Controls.Add(Me.pnlStart)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(23, 124)
        Me.MaximizeBox = False
        Me.Name = "K_LOAD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " TELTEFEN  7.1"
        Me.pnlStart.ResumeLayout(False)
        Me.pnlStart.PerformLayout()
        CType(Me.picWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUsers.ResumeLayout(False)
        Me.pnlUsers.PerformLayout()
        CType(Me.picUsers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
