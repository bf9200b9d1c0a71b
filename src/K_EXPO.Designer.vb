<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K_EXPO
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents pnlCmd As System.Windows.Forms.Panel
    Public WithEvents MnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K_EXPO))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdClip = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.pnlCmd = New System.Windows.Forms.Panel
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.lbDataCode = New System.Windows.Forms.Label
        Me.lbTextCode = New System.Windows.Forms.Label
        Me.cboDataCode = New System.Windows.Forms.ComboBox
        Me.cboTextCode = New System.Windows.Forms.ComboBox
        Me.fr_Code = New System.Windows.Forms.GroupBox
        Me.chk_Header = New System.Windows.Forms.CheckBox
        Me.fr_Side = New System.Windows.Forms.GroupBox
        Me.opt_right = New System.Windows.Forms.RadioButton
        Me.opt_left = New System.Windows.Forms.RadioButton
        Me.fr_Type = New System.Windows.Forms.GroupBox
        Me.opt_image = New System.Windows.Forms.RadioButton
        Me.opt_text = New System.Windows.Forms.RadioButton
        Me.pnlCmd.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.fr_Code.SuspendLayout()
        Me.fr_Side.SuspendLayout()
        Me.fr_Type.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClip
        '
        Me.cmdClip.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClip.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClip.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdClip.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdClip.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdClip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClip.Image = CType(resources.GetObject("cmdClip.Image"), System.Drawing.Image)
        Me.cmdClip.Location = New System.Drawing.Point(6, 6)
        Me.cmdClip.Name = "cmdClip"
        Me.cmdClip.Size = New System.Drawing.Size(42, 42)
        Me.cmdClip.TabIndex = 3
        Me.cmdClip.TabStop = False
        Me.cmdClip.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdClip, " send to clipboard ")
        Me.cmdClip.UseVisualStyleBackColor = False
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
        Me.cmdSave.Location = New System.Drawing.Point(6, 76)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(42, 42)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.TabStop = False
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdSave, " write to file ")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'pnlCmd
        '
        Me.pnlCmd.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.pnlCmd.Controls.Add(Me.cmdClip)
        Me.pnlCmd.Controls.Add(Me.cmdSave)
        Me.pnlCmd.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlCmd.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCmd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCmd.Location = New System.Drawing.Point(382, 24)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlCmd.Size = New System.Drawing.Size(54, 124)
        Me.pnlCmd.TabIndex = 19
        Me.pnlCmd.TabStop = True
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(436, 24)
        Me.MainMenu1.TabIndex = 29
        '
        'MnuHelp
        '
        Me.MnuHelp.Name = "MnuHelp"
        Me.MnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.MnuHelp.Text = "Help"
        '
        'lbDataCode
        '
        Me.lbDataCode.BackColor = System.Drawing.Color.Transparent
        Me.lbDataCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbDataCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbDataCode.Location = New System.Drawing.Point(10, 46)
        Me.lbDataCode.Name = "lbDataCode"
        Me.lbDataCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbDataCode.Size = New System.Drawing.Size(46, 20)
        Me.lbDataCode.TabIndex = 39
        Me.lbDataCode.Text = "Data:"
        Me.lbDataCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbTextCode
        '
        Me.lbTextCode.BackColor = System.Drawing.Color.Transparent
        Me.lbTextCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbTextCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbTextCode.Location = New System.Drawing.Point(10, 18)
        Me.lbTextCode.Name = "lbTextCode"
        Me.lbTextCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbTextCode.Size = New System.Drawing.Size(46, 20)
        Me.lbTextCode.TabIndex = 38
        Me.lbTextCode.Text = "Text:"
        Me.lbTextCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDataCode
        '
        Me.cboDataCode.BackColor = System.Drawing.Color.White
        Me.cboDataCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDataCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataCode.ForeColor = System.Drawing.Color.Black
        Me.cboDataCode.Location = New System.Drawing.Point(62, 46)
        Me.cboDataCode.Name = "cboDataCode"
        Me.cboDataCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDataCode.Size = New System.Drawing.Size(118, 21)
        Me.cboDataCode.TabIndex = 37
        '
        'cboTextCode
        '
        Me.cboTextCode.BackColor = System.Drawing.Color.White
        Me.cboTextCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTextCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTextCode.ForeColor = System.Drawing.Color.Black
        Me.cboTextCode.Location = New System.Drawing.Point(62, 18)
        Me.cboTextCode.Name = "cboTextCode"
        Me.cboTextCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTextCode.Size = New System.Drawing.Size(118, 21)
        Me.cboTextCode.TabIndex = 36
        '
        'fr_Code
        '
        Me.fr_Code.BackColor = System.Drawing.SystemColors.Window
        Me.fr_Code.Controls.Add(Me.chk_Header)
        Me.fr_Code.Controls.Add(Me.cboDataCode)
        Me.fr_Code.Controls.Add(Me.lbDataCode)
        Me.fr_Code.Controls.Add(Me.cboTextCode)
        Me.fr_Code.Controls.Add(Me.lbTextCode)
        Me.fr_Code.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_Code.Location = New System.Drawing.Point(12, 36)
        Me.fr_Code.Name = "fr_Code"
        Me.fr_Code.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Code.Size = New System.Drawing.Size(191, 102)
        Me.fr_Code.TabIndex = 40
        Me.fr_Code.TabStop = False
        Me.fr_Code.Text = " Code "
        '
        'chk_Header
        '
        Me.chk_Header.Location = New System.Drawing.Point(62, 74)
        Me.chk_Header.Name = "chk_Header"
        Me.chk_Header.Size = New System.Drawing.Size(118, 20)
        Me.chk_Header.TabIndex = 40
        Me.chk_Header.Text = " with header"
        Me.chk_Header.UseVisualStyleBackColor = True
        '
        'fr_Side
        '
        Me.fr_Side.BackColor = System.Drawing.SystemColors.Window
        Me.fr_Side.Controls.Add(Me.opt_right)
        Me.fr_Side.Controls.Add(Me.opt_left)
        Me.fr_Side.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_Side.Location = New System.Drawing.Point(220, 90)
        Me.fr_Side.Name = "fr_Side"
        Me.fr_Side.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Side.Size = New System.Drawing.Size(151, 48)
        Me.fr_Side.TabIndex = 41
        Me.fr_Side.TabStop = False
        Me.fr_Side.Text = " Side "
        Me.fr_Side.Visible = False
        '
        'opt_right
        '
        Me.opt_right.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_right.Location = New System.Drawing.Point(79, 18)
        Me.opt_right.Name = "opt_right"
        Me.opt_right.Size = New System.Drawing.Size(60, 21)
        Me.opt_right.TabIndex = 1
        Me.opt_right.Text = "right"
        Me.opt_right.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_right.UseVisualStyleBackColor = True
        '
        'opt_left
        '
        Me.opt_left.Checked = True
        Me.opt_left.Location = New System.Drawing.Point(13, 18)
        Me.opt_left.Name = "opt_left"
        Me.opt_left.Size = New System.Drawing.Size(60, 21)
        Me.opt_left.TabIndex = 0
        Me.opt_left.TabStop = True
        Me.opt_left.Text = "left"
        Me.opt_left.UseVisualStyleBackColor = True
        '
        'fr_Type
        '
        Me.fr_Type.BackColor = System.Drawing.SystemColors.Window
        Me.fr_Type.Controls.Add(Me.opt_image)
        Me.fr_Type.Controls.Add(Me.opt_text)
        Me.fr_Type.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_Type.Location = New System.Drawing.Point(220, 36)
        Me.fr_Type.Name = "fr_Type"
        Me.fr_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Type.Size = New System.Drawing.Size(151, 48)
        Me.fr_Type.TabIndex = 42
        Me.fr_Type.TabStop = False
        Me.fr_Type.Text = " Export as ... "
        Me.fr_Type.Visible = False
        '
        'opt_image
        '
        Me.opt_image.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_image.Location = New System.Drawing.Point(79, 18)
        Me.opt_image.Name = "opt_image"
        Me.opt_image.Size = New System.Drawing.Size(60, 21)
        Me.opt_image.TabIndex = 1
        Me.opt_image.Text = "image"
        Me.opt_image.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_image.UseVisualStyleBackColor = True
        '
        'opt_text
        '
        Me.opt_text.Checked = True
        Me.opt_text.Location = New System.Drawing.Point(13, 18)
        Me.opt_text.Name = "opt_text"
        Me.opt_text.Size = New System.Drawing.Size(60, 21)
        Me.opt_text.TabIndex = 0
        Me.opt_text.TabStop = True
        Me.opt_text.Text = "text"
        Me.opt_text.UseVisualStyleBackColor = True
        '
        'K_EXPO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(436, 148)
        Me.Controls.Add(Me.fr_Type)
        Me.Controls.Add(Me.fr_Side)
        Me.Controls.Add(Me.fr_Code)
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
        Me.Name = "K_EXPO"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Export"
        Me.pnlCmd.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fr_Code.ResumeLayout(False)
        Me.fr_Side.ResumeLayout(False)
        Me.fr_Type.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdClip As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents lbDataCode As System.Windows.Forms.Label
    Public WithEvents lbTextCode As System.Windows.Forms.Label
    Public WithEvents cboDataCode As System.Windows.Forms.ComboBox
    Public WithEvents cboTextCode As System.Windows.Forms.ComboBox
    Public WithEvents fr_Code As System.Windows.Forms.GroupBox
    Public WithEvents fr_Side As System.Windows.Forms.GroupBox
    Friend WithEvents opt_right As System.Windows.Forms.RadioButton
    Friend WithEvents opt_left As System.Windows.Forms.RadioButton
    Public WithEvents fr_Type As System.Windows.Forms.GroupBox
    Friend WithEvents opt_image As System.Windows.Forms.RadioButton
    Friend WithEvents opt_text As System.Windows.Forms.RadioButton
    Friend WithEvents chk_Header As System.Windows.Forms.CheckBox
End Class
