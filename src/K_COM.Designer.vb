Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class K_COM
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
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
	Public WithEvents fr_result As System.Windows.Forms.GroupBox
	Public WithEvents Line2 As System.Windows.Forms.Label
	Public WithEvents fr_write As System.Windows.Forms.GroupBox
	Public WithEvents Line3 As System.Windows.Forms.Label
	Public WithEvents fr_read As System.Windows.Forms.GroupBox
	Public WithEvents cmd_reset As System.Windows.Forms.Button
	Public WithEvents pnlCmd As System.Windows.Forms.Panel
	Public WithEvents Trigger As System.Windows.Forms.Label
	Public WithEvents lb1_2 As System.Windows.Forms.Label
	Public WithEvents lb_failures As System.Windows.Forms.Label
	Public WithEvents lb1_0 As System.Windows.Forms.Label
	Public WithEvents lb1_1 As System.Windows.Forms.Label
	Public WithEvents lb_should As System.Windows.Forms.Label
	Public WithEvents lb_is As System.Windows.Forms.Label
	Public WithEvents lb_wfail As System.Windows.Forms.Label
	Public WithEvents lb1_9 As System.Windows.Forms.Label
	Public WithEvents lb_write As System.Windows.Forms.Label
	Public WithEvents lb1_13 As System.Windows.Forms.Label
	Public WithEvents lb_rfail As System.Windows.Forms.Label
	Public WithEvents lb1_8 As System.Windows.Forms.Label
	Public WithEvents lb_read As System.Windows.Forms.Label
	Public WithEvents ComIcon As System.Windows.Forms.PictureBox
	Public WithEvents lb1_12 As System.Windows.Forms.Label
	' NOTE: The following procedure is required by the Windows Form Designer
	' It can be modified using the Windows Form Designer.
	' Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K_COM))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmd_reset = New System.Windows.Forms.Button
		Me.ComIcon = New System.Windows.Forms.PictureBox
		Me.fr_result = New System.Windows.Forms.GroupBox
		Me.lb1_2 = New System.Windows.Forms.Label
		Me.lb_failures = New System.Windows.Forms.Label
		Me.lb1_0 = New System.Windows.Forms.Label
		Me.lb1_1 = New System.Windows.Forms.Label
		Me.lb_should = New System.Windows.Forms.Label
		Me.lb_is = New System.Windows.Forms.Label
		Me.fr_write = New System.Windows.Forms.GroupBox
		Me.lb_wfail = New System.Windows.Forms.Label
		Me.lb1_9 = New System.Windows.Forms.Label
		Me.lb_write = New System.Windows.Forms.Label
		Me.lb1_13 = New System.Windows.Forms.Label
		Me.Line2 = New System.Windows.Forms.Label
		Me.fr_read = New System.Windows.Forms.GroupBox
		Me.lb_rfail = New System.Windows.Forms.Label
		Me.lb1_8 = New System.Windows.Forms.Label
		Me.lb_read = New System.Windows.Forms.Label
		Me.lb1_12 = New System.Windows.Forms.Label
		Me.Line3 = New System.Windows.Forms.Label
		Me.pnlCmd = New System.Windows.Forms.Panel
		Me.Trigger = New System.Windows.Forms.Label
		CType(Me.ComIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fr_result.SuspendLayout()
		Me.fr_write.SuspendLayout()
		Me.fr_read.SuspendLayout()
		Me.pnlCmd.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmd_reset
		'
		Me.cmd_reset.BackColor = System.Drawing.SystemColors.Control
		Me.cmd_reset.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmd_reset.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.cmd_reset.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
		Me.cmd_reset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
		Me.cmd_reset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmd_reset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmd_reset.Image = CType(resources.GetObject("cmd_reset.Image"), System.Drawing.Image)
		Me.cmd_reset.Location = New System.Drawing.Point(6, 6)
		Me.cmd_reset.Name = "cmd_reset"
		Me.cmd_reset.Size = New System.Drawing.Size(42, 42)
		Me.cmd_reset.TabIndex = 0
		Me.cmd_reset.TabStop = False
		Me.cmd_reset.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmd_reset, " reset counters ")
		Me.cmd_reset.UseVisualStyleBackColor = False
		'
		'ComIcon
		'
		Me.ComIcon.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComIcon.Image = CType(resources.GetObject("ComIcon.Image"), System.Drawing.Image)
		Me.ComIcon.Location = New System.Drawing.Point(6, 134)
		Me.ComIcon.Name = "ComIcon"
		Me.ComIcon.Size = New System.Drawing.Size(40, 22)
		Me.ComIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.ComIcon.TabIndex = 65
		Me.ComIcon.TabStop = False
		Me.ToolTip1.SetToolTip(Me.ComIcon, " no connection ... ")
		Me.ComIcon.Visible = False
		'
		'fr_result
		'
		Me.fr_result.BackColor = System.Drawing.SystemColors.Window
		Me.fr_result.Controls.Add(Me.lb1_2)
		Me.fr_result.Controls.Add(Me.lb_failures)
		Me.fr_result.Controls.Add(Me.lb1_0)
		Me.fr_result.Controls.Add(Me.lb1_1)
		Me.fr_result.Controls.Add(Me.lb_should)
		Me.fr_result.Controls.Add(Me.lb_is)
		Me.fr_result.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_result.Location = New System.Drawing.Point(8, 96)
		Me.fr_result.Name = "fr_result"
		Me.fr_result.Size = New System.Drawing.Size(312, 58)
		Me.fr_result.TabIndex = 25
		Me.fr_result.TabStop = False
		'
		'lb1_2
		'
		Me.lb1_2.BackColor = System.Drawing.Color.Transparent
		Me.lb1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb1_2.ForeColor = System.Drawing.Color.Black
		Me.lb1_2.Location = New System.Drawing.Point(174, 16)
		Me.lb1_2.Name = "lb1_2"
		Me.lb1_2.Size = New System.Drawing.Size(49, 17)
		Me.lb1_2.TabIndex = 31
		Me.lb1_2.Text = "failures"
		'
		'lb_failures
		'
		Me.lb_failures.BackColor = System.Drawing.Color.Transparent
		Me.lb_failures.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_failures.ForeColor = System.Drawing.Color.Black
		Me.lb_failures.Location = New System.Drawing.Point(232, 16)
		Me.lb_failures.Name = "lb_failures"
		Me.lb_failures.Size = New System.Drawing.Size(58, 17)
		Me.lb_failures.TabIndex = 30
		Me.lb_failures.Text = "0"
		Me.lb_failures.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lb1_0
		'
		Me.lb1_0.BackColor = System.Drawing.Color.Transparent
		Me.lb1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb1_0.ForeColor = System.Drawing.Color.Black
		Me.lb1_0.Location = New System.Drawing.Point(12, 16)
		Me.lb1_0.Name = "lb1_0"
		Me.lb1_0.Size = New System.Drawing.Size(57, 17)
		Me.lb1_0.TabIndex = 29
		Me.lb1_0.Text = "is:"
		'
		'lb1_1
		'
		Me.lb1_1.BackColor = System.Drawing.Color.Transparent
		Me.lb1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb1_1.ForeColor = System.Drawing.Color.Black
		Me.lb1_1.Location = New System.Drawing.Point(12, 34)
		Me.lb1_1.Name = "lb1_1"
		Me.lb1_1.Size = New System.Drawing.Size(57, 17)
		Me.lb1_1.TabIndex = 28
		Me.lb1_1.Text = "should be:"
		'
		'lb_should
		'
		Me.lb_should.BackColor = System.Drawing.Color.Transparent
		Me.lb_should.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_should.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lb_should.Location = New System.Drawing.Point(72, 34)
		Me.lb_should.Name = "lb_should"
		Me.lb_should.Size = New System.Drawing.Size(57, 17)
		Me.lb_should.TabIndex = 27
		Me.lb_should.Text = "0"
		Me.lb_should.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lb_should.Visible = False
		'
		'lb_is
		'
		Me.lb_is.BackColor = System.Drawing.Color.Transparent
		Me.lb_is.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_is.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lb_is.Location = New System.Drawing.Point(72, 16)
		Me.lb_is.Name = "lb_is"
		Me.lb_is.Size = New System.Drawing.Size(57, 17)
		Me.lb_is.TabIndex = 26
		Me.lb_is.Text = "0"
		Me.lb_is.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lb_is.Visible = False
		'
		'fr_write
		'
		Me.fr_write.BackColor = System.Drawing.SystemColors.Window
		Me.fr_write.Controls.Add(Me.lb_wfail)
		Me.fr_write.Controls.Add(Me.lb1_9)
		Me.fr_write.Controls.Add(Me.lb_write)
		Me.fr_write.Controls.Add(Me.lb1_13)
		Me.fr_write.Controls.Add(Me.Line2)
		Me.fr_write.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_write.Location = New System.Drawing.Point(8, 16)
		Me.fr_write.Name = "fr_write"
		Me.fr_write.Size = New System.Drawing.Size(149, 74)
		Me.fr_write.TabIndex = 4
		Me.fr_write.TabStop = False
		'
		'lb_wfail
		'
		Me.lb_wfail.BackColor = System.Drawing.Color.Transparent
		Me.lb_wfail.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_wfail.ForeColor = System.Drawing.Color.Black
		Me.lb_wfail.Location = New System.Drawing.Point(72, 48)
		Me.lb_wfail.Name = "lb_wfail"
		Me.lb_wfail.Size = New System.Drawing.Size(57, 17)
		Me.lb_wfail.TabIndex = 12
		Me.lb_wfail.Text = "0"
		Me.lb_wfail.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lb1_9
		'
		Me.lb1_9.BackColor = System.Drawing.Color.Transparent
		Me.lb1_9.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb1_9.ForeColor = System.Drawing.Color.Black
		Me.lb1_9.Location = New System.Drawing.Point(12, 48)
		Me.lb1_9.Name = "lb1_9"
		Me.lb1_9.Size = New System.Drawing.Size(49, 17)
		Me.lb1_9.TabIndex = 11
		Me.lb1_9.Text = "repeated"
		'
		'lb_write
		'
		Me.lb_write.BackColor = System.Drawing.Color.Transparent
		Me.lb_write.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_write.ForeColor = System.Drawing.Color.Black
		Me.lb_write.Location = New System.Drawing.Point(56, 16)
		Me.lb_write.Name = "lb_write"
		Me.lb_write.Size = New System.Drawing.Size(73, 17)
		Me.lb_write.TabIndex = 10
		Me.lb_write.Text = "0"
		Me.lb_write.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lb1_13
		'
		Me.lb1_13.BackColor = System.Drawing.Color.Transparent
		Me.lb1_13.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb1_13.ForeColor = System.Drawing.Color.Black
		Me.lb1_13.Location = New System.Drawing.Point(12, 16)
		Me.lb1_13.Name = "lb1_13"
		Me.lb1_13.Size = New System.Drawing.Size(41, 17)
		Me.lb1_13.TabIndex = 9
		Me.lb1_13.Text = "Write:"
		'
		'Line2
		'
		Me.Line2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Line2.Location = New System.Drawing.Point(12, 40)
		Me.Line2.Name = "Line2"
		Me.Line2.Size = New System.Drawing.Size(116, 1)
		Me.Line2.TabIndex = 13
		'
		'fr_read
		'
		Me.fr_read.BackColor = System.Drawing.SystemColors.Window
		Me.fr_read.Controls.Add(Me.lb_rfail)
		Me.fr_read.Controls.Add(Me.lb1_8)
		Me.fr_read.Controls.Add(Me.lb_read)
		Me.fr_read.Controls.Add(Me.lb1_12)
		Me.fr_read.Controls.Add(Me.Line3)
		Me.fr_read.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fr_read.Location = New System.Drawing.Point(170, 16)
		Me.fr_read.Name = "fr_read"
		Me.fr_read.Size = New System.Drawing.Size(149, 74)
		Me.fr_read.TabIndex = 3
		Me.fr_read.TabStop = False
		'
		'lb_rfail
		'
		Me.lb_rfail.BackColor = System.Drawing.Color.Transparent
		Me.lb_rfail.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_rfail.ForeColor = System.Drawing.Color.Black
		Me.lb_rfail.Location = New System.Drawing.Point(72, 48)
		Me.lb_rfail.Name = "lb_rfail"
		Me.lb_rfail.Size = New System.Drawing.Size(57, 17)
		Me.lb_rfail.TabIndex = 24
		Me.lb_rfail.Text = "0"
		Me.lb_rfail.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lb1_8
		'
		Me.lb1_8.BackColor = System.Drawing.Color.Transparent
		Me.lb1_8.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb1_8.ForeColor = System.Drawing.Color.Black
		Me.lb1_8.Location = New System.Drawing.Point(12, 48)
		Me.lb1_8.Name = "lb1_8"
		Me.lb1_8.Size = New System.Drawing.Size(49, 17)
		Me.lb1_8.TabIndex = 23
		Me.lb1_8.Text = "repeated"
		'
		'lb_read
		'
		Me.lb_read.BackColor = System.Drawing.Color.Transparent
		Me.lb_read.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_read.ForeColor = System.Drawing.Color.Black
		Me.lb_read.Location = New System.Drawing.Point(56, 16)
		Me.lb_read.Name = "lb_read"
		Me.lb_read.Size = New System.Drawing.Size(73, 17)
		Me.lb_read.TabIndex = 22
		Me.lb_read.Text = "0"
		Me.lb_read.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lb1_12
		'
		Me.lb1_12.BackColor = System.Drawing.Color.Transparent
		Me.lb1_12.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb1_12.ForeColor = System.Drawing.Color.Black
		Me.lb1_12.Location = New System.Drawing.Point(12, 16)
		Me.lb1_12.Name = "lb1_12"
		Me.lb1_12.Size = New System.Drawing.Size(41, 17)
		Me.lb1_12.TabIndex = 21
		Me.lb1_12.Text = "Read:"
		'
		'Line3
		'
		Me.Line3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Line3.Location = New System.Drawing.Point(12, 40)
		Me.Line3.Name = "Line3"
		Me.Line3.Size = New System.Drawing.Size(116, 1)
		Me.Line3.TabIndex = 25
		'
		'pnlCmd
		'
		Me.pnlCmd.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
		Me.pnlCmd.Controls.Add(Me.ComIcon)
		Me.pnlCmd.Controls.Add(Me.cmd_reset)
		Me.pnlCmd.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlCmd.Dock = System.Windows.Forms.DockStyle.Right
		Me.pnlCmd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlCmd.Location = New System.Drawing.Point(330, 0)
		Me.pnlCmd.Name = "pnlCmd"
		Me.pnlCmd.Size = New System.Drawing.Size(54, 168)
		Me.pnlCmd.TabIndex = 0
		Me.pnlCmd.TabStop = True
		'
		'Trigger
		'
		Me.Trigger.BackColor = System.Drawing.Color.Yellow
		Me.Trigger.Cursor = System.Windows.Forms.Cursors.Default
		Me.Trigger.ForeColor = System.Drawing.Color.Black
		Me.Trigger.Location = New System.Drawing.Point(320, 4)
		Me.Trigger.Name = "Trigger"
		Me.Trigger.Size = New System.Drawing.Size(13, 13)
		Me.Trigger.TabIndex = 32
		Me.Trigger.Visible = False
		'
		'K_COM
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(384, 168)
		Me.Controls.Add(Me.fr_result)
		Me.Controls.Add(Me.fr_write)
		Me.Controls.Add(Me.fr_read)
		Me.Controls.Add(Me.pnlCmd)
		Me.Controls.Add(Me.Trigger)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.ForeColor = System.Drawing.Color.Black
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(114, 189)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "K_COM"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = " Test  of  Com-port"
		CType(Me.ComIcon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fr_result.ResumeLayout(False)
		Me.fr_write.ResumeLayout(False)
		Me.fr_read.ResumeLayout(False)
		Me.pnlCmd.ResumeLayout(False)
		Me.pnlCmd.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
