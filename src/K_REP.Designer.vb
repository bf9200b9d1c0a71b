<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class K_REP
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
    Public WithEvents picGraph As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K_REP))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdCopy = New System.Windows.Forms.Button
        Me.CmdPage = New System.Windows.Forms.Button
        Me.CmdPrint = New System.Windows.Forms.Button
        Me.picGraph = New System.Windows.Forms.PictureBox
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lbCenter = New System.Windows.Forms.Label
        Me.lbRight = New System.Windows.Forms.Label
        Me.lbLeft = New System.Windows.Forms.Label
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage_dummy = New System.Windows.Forms.TabPage
        Me.sb = New System.Windows.Forms.StatusStrip
        Me.sb_mask = New System.Windows.Forms.ToolStripStatusLabel
        Me.sb_masktext = New System.Windows.Forms.ToolStripStatusLabel
        Me.sb_variables = New System.Windows.Forms.ToolStripStatusLabel
        Me.sb_errors = New System.Windows.Forms.ToolStripStatusLabel
        Me.rtb_mask = New System.Windows.Forms.RichTextBox
        Me.ColorDialog = New System.Windows.Forms.ColorDialog
        Me.PrintDialog = New System.Windows.Forms.PrintDialog
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument
        Me.PageSetupDialog = New System.Windows.Forms.PageSetupDialog
        Me.PrgBar = New System.Windows.Forms.ProgressBar
        Me.rtb_convert = New System.Windows.Forms.RichTextBox
        Me.pnlCmds = New System.Windows.Forms.Panel
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.sb.SuspendLayout()
        Me.pnlCmds.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdCopy
        '
        Me.CmdCopy.BackColor = System.Drawing.Color.Transparent
        Me.CmdCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCopy.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.CmdCopy.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.CmdCopy.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CmdCopy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CmdCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCopy.Image = CType(resources.GetObject("CmdCopy.Image"), System.Drawing.Image)
        Me.CmdCopy.Location = New System.Drawing.Point(6, 80)
        Me.CmdCopy.Margin = New System.Windows.Forms.Padding(6)
        Me.CmdCopy.Name = "CmdCopy"
        Me.CmdCopy.Size = New System.Drawing.Size(42, 42)
        Me.CmdCopy.TabIndex = 161
        Me.CmdCopy.TabStop = False
        Me.CmdCopy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdCopy, "copy")
        Me.CmdCopy.UseVisualStyleBackColor = False
        '
        'CmdPage
        '
        Me.CmdPage.BackColor = System.Drawing.Color.Transparent
        Me.CmdPage.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdPage.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.CmdPage.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.CmdPage.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CmdPage.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CmdPage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdPage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdPage.Image = CType(resources.GetObject("CmdPage.Image"), System.Drawing.Image)
        Me.CmdPage.Location = New System.Drawing.Point(6, 464)
        Me.CmdPage.Margin = New System.Windows.Forms.Padding(6)
        Me.CmdPage.Name = "CmdPage"
        Me.CmdPage.Size = New System.Drawing.Size(42, 42)
        Me.CmdPage.TabIndex = 160
        Me.CmdPage.TabStop = False
        Me.CmdPage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdPage, "page")
        Me.CmdPage.UseVisualStyleBackColor = False
        '
        'CmdPrint
        '
        Me.CmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.CmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdPrint.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.CmdPrint.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CmdPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdPrint.Image = CType(resources.GetObject("CmdPrint.Image"), System.Drawing.Image)
        Me.CmdPrint.Location = New System.Drawing.Point(6, 30)
        Me.CmdPrint.Margin = New System.Windows.Forms.Padding(6)
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.Size = New System.Drawing.Size(42, 42)
        Me.CmdPrint.TabIndex = 139
        Me.CmdPrint.TabStop = False
        Me.CmdPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdPrint, "print")
        Me.CmdPrint.UseVisualStyleBackColor = False
        '
        'picGraph
        '
        Me.picGraph.BackColor = System.Drawing.Color.White
        Me.picGraph.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGraph.Cursor = System.Windows.Forms.Cursors.Default
        Me.picGraph.ForeColor = System.Drawing.Color.Black
        Me.picGraph.Location = New System.Drawing.Point(2, 230)
        Me.picGraph.Name = "picGraph"
        Me.picGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picGraph.Size = New System.Drawing.Size(300, 240)
        Me.picGraph.TabIndex = 5
        Me.picGraph.TabStop = False
        Me.picGraph.Visible = False
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlFooter.Controls.Add(Me.lbCenter)
        Me.pnlFooter.Controls.Add(Me.lbRight)
        Me.pnlFooter.Controls.Add(Me.lbLeft)
        Me.pnlFooter.Location = New System.Drawing.Point(12, 486)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(730, 22)
        Me.pnlFooter.TabIndex = 25
        '
        'lbCenter
        '
        Me.lbCenter.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.lbCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbCenter.Location = New System.Drawing.Point(200, 0)
        Me.lbCenter.Name = "lbCenter"
        Me.lbCenter.Size = New System.Drawing.Size(326, 18)
        Me.lbCenter.TabIndex = 2
        Me.lbCenter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbRight
        '
        Me.lbRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.lbRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbRight.Location = New System.Drawing.Point(526, 0)
        Me.lbRight.Name = "lbRight"
        Me.lbRight.Size = New System.Drawing.Size(200, 18)
        Me.lbRight.TabIndex = 1
        Me.lbRight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbLeft
        '
        Me.lbLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.lbLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbLeft.Location = New System.Drawing.Point(0, 0)
        Me.lbLeft.Name = "lbLeft"
        Me.lbLeft.Size = New System.Drawing.Size(200, 18)
        Me.lbLeft.TabIndex = 0
        Me.lbLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl
        '
        Me.TabControl.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl.Controls.Add(Me.TabPage_dummy)
        Me.TabControl.ItemSize = New System.Drawing.Size(42, 22)
        Me.TabControl.Location = New System.Drawing.Point(12, 4)
        Me.TabControl.Multiline = True
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(730, 476)
        Me.TabControl.TabIndex = 23
        Me.TabControl.Visible = False
        '
        'TabPage_dummy
        '
        Me.TabPage_dummy.BackColor = System.Drawing.Color.Transparent
        Me.TabPage_dummy.Location = New System.Drawing.Point(4, 26)
        Me.TabPage_dummy.Name = "TabPage_dummy"
        Me.TabPage_dummy.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_dummy.Size = New System.Drawing.Size(722, 446)
        Me.TabPage_dummy.TabIndex = 0
        '
        'sb
        '
        Me.sb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sb_mask, Me.sb_masktext, Me.sb_variables, Me.sb_errors})
        Me.sb.Location = New System.Drawing.Point(0, 513)
        Me.sb.Name = "sb"
        Me.sb.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.sb.ShowItemToolTips = True
        Me.sb.Size = New System.Drawing.Size(814, 25)
        Me.sb.SizingGrip = False
        Me.sb.TabIndex = 22
        '
        'sb_mask
        '
        Me.sb_mask.AutoToolTip = True
        Me.sb_mask.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.sb_mask.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.sb_mask.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sb_mask.Name = "sb_mask"
        Me.sb_mask.Size = New System.Drawing.Size(17, 20)
        Me.sb_mask.Text = "  "
        Me.sb_mask.ToolTipText = " select a mask "
        '
        'sb_masktext
        '
        Me.sb_masktext.AutoSize = False
        Me.sb_masktext.AutoToolTip = True
        Me.sb_masktext.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.sb_masktext.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.sb_masktext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sb_masktext.Name = "sb_masktext"
        Me.sb_masktext.Size = New System.Drawing.Size(100, 20)
        Me.sb_masktext.Text = "mask - text"
        Me.sb_masktext.ToolTipText = " select a color for ... "
        '
        'sb_variables
        '
        Me.sb_variables.AutoSize = False
        Me.sb_variables.AutoToolTip = True
        Me.sb_variables.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.sb_variables.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.sb_variables.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sb_variables.Name = "sb_variables"
        Me.sb_variables.Size = New System.Drawing.Size(100, 20)
        Me.sb_variables.Text = "variables"
        Me.sb_variables.ToolTipText = " select a color for ... "
        '
        'sb_errors
        '
        Me.sb_errors.AutoSize = False
        Me.sb_errors.AutoToolTip = True
        Me.sb_errors.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.sb_errors.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.sb_errors.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sb_errors.Name = "sb_errors"
        Me.sb_errors.Size = New System.Drawing.Size(100, 20)
        Me.sb_errors.Text = "errors"
        Me.sb_errors.ToolTipText = " select a color for ... "
        '
        'rtb_mask
        '
        Me.rtb_mask.BackColor = System.Drawing.Color.White
        Me.rtb_mask.CausesValidation = False
        Me.rtb_mask.DetectUrls = False
        Me.rtb_mask.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtb_mask.ForeColor = System.Drawing.Color.Black
        Me.rtb_mask.HideSelection = False
        Me.rtb_mask.Location = New System.Drawing.Point(2, 81)
        Me.rtb_mask.Name = "rtb_mask"
        Me.rtb_mask.ShortcutsEnabled = False
        Me.rtb_mask.Size = New System.Drawing.Size(350, 203)
        Me.rtb_mask.TabIndex = 24
        Me.rtb_mask.TabStop = False
        Me.rtb_mask.Text = ""
        Me.rtb_mask.Visible = False
        Me.rtb_mask.WordWrap = False
        '
        'PrintDialog
        '
        Me.PrintDialog.UseEXDialog = True
        '
        'PageSetupDialog
        '
        Me.PageSetupDialog.AllowOrientation = False
        Me.PageSetupDialog.ShowNetwork = False
        '
        'PrgBar
        '
        Me.PrgBar.Location = New System.Drawing.Point(12, 60)
        Me.PrgBar.Name = "PrgBar"
        Me.PrgBar.Size = New System.Drawing.Size(730, 18)
        Me.PrgBar.TabIndex = 26
        Me.PrgBar.Visible = False
        '
        'rtb_convert
        '
        Me.rtb_convert.BackColor = System.Drawing.Color.White
        Me.rtb_convert.CausesValidation = False
        Me.rtb_convert.DetectUrls = False
        Me.rtb_convert.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtb_convert.ForeColor = System.Drawing.Color.Black
        Me.rtb_convert.HideSelection = False
        Me.rtb_convert.Location = New System.Drawing.Point(392, 81)
        Me.rtb_convert.Name = "rtb_convert"
        Me.rtb_convert.ShortcutsEnabled = False
        Me.rtb_convert.Size = New System.Drawing.Size(350, 203)
        Me.rtb_convert.TabIndex = 29
        Me.rtb_convert.TabStop = False
        Me.rtb_convert.Text = ""
        Me.rtb_convert.Visible = False
        Me.rtb_convert.WordWrap = False
        '
        'pnlCmds
        '
        Me.pnlCmds.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.pnlCmds.Controls.Add(Me.CmdCopy)
        Me.pnlCmds.Controls.Add(Me.CmdPage)
        Me.pnlCmds.Controls.Add(Me.CmdPrint)
        Me.pnlCmds.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlCmds.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCmds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCmds.Location = New System.Drawing.Point(760, 0)
        Me.pnlCmds.Name = "pnlCmds"
        Me.pnlCmds.Size = New System.Drawing.Size(54, 513)
        Me.pnlCmds.TabIndex = 152
        '
        'K_REP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(814, 538)
        Me.Controls.Add(Me.pnlCmds)
        Me.Controls.Add(Me.PrgBar)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.picGraph)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.sb)
        Me.Controls.Add(Me.rtb_mask)
        Me.Controls.Add(Me.rtb_convert)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(17, 46)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "K_REP"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Report"
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.TabControl.ResumeLayout(False)
        Me.sb.ResumeLayout(False)
        Me.sb.PerformLayout()
        Me.pnlCmds.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lbCenter As System.Windows.Forms.Label
    Friend WithEvents lbRight As System.Windows.Forms.Label
    Friend WithEvents lbLeft As System.Windows.Forms.Label
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_dummy As System.Windows.Forms.TabPage
    Public WithEvents sb As System.Windows.Forms.StatusStrip
    Public WithEvents sb_mask As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents sb_masktext As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents sb_variables As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents sb_errors As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents rtb_mask As System.Windows.Forms.RichTextBox
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrgBar As System.Windows.Forms.ProgressBar
    Public WithEvents rtb_convert As System.Windows.Forms.RichTextBox
    Public WithEvents pnlCmds As System.Windows.Forms.Panel
    Public WithEvents CmdCopy As System.Windows.Forms.Button
    Public WithEvents CmdPage As System.Windows.Forms.Button
    Public WithEvents CmdPrint As System.Windows.Forms.Button
#End Region
End Class
