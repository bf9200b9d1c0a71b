<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K_OPEN
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K_OPEN))
        Me.cmdDefPath = New System.Windows.Forms.Button
        Me.lbDefPath = New System.Windows.Forms.Label
        Me.fgFiles = New System.Windows.Forms.DataGridView
        Me.cfgFilename = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cfgProduct = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.opt_K20 = New System.Windows.Forms.RadioButton
        Me.opt_old = New System.Windows.Forms.RadioButton
        Me.fr_Product = New System.Windows.Forms.GroupBox
        Me.opt_1m3 = New System.Windows.Forms.RadioButton
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlCmds = New System.Windows.Forms.Panel
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.fgFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fr_Product.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.pnlCmds.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdDefPath
        '
        Me.cmdDefPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.cmdDefPath.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefPath.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefPath.Location = New System.Drawing.Point(554, 36)
        Me.cmdDefPath.Name = "cmdDefPath"
        Me.cmdDefPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDefPath.Size = New System.Drawing.Size(40, 20)
        Me.cmdDefPath.TabIndex = 2
        Me.cmdDefPath.Text = "..."
        Me.ToolTip1.SetToolTip(Me.cmdDefPath, " directory for TELTEFEN-files ")
        Me.cmdDefPath.UseVisualStyleBackColor = False
        '
        'lbDefPath
        '
        Me.lbDefPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.lbDefPath.Location = New System.Drawing.Point(6, 36)
        Me.lbDefPath.Name = "lbDefPath"
        Me.lbDefPath.Size = New System.Drawing.Size(529, 20)
        Me.lbDefPath.TabIndex = 153
        Me.lbDefPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fgFiles
        '
        Me.fgFiles.AllowUserToAddRows = False
        Me.fgFiles.AllowUserToDeleteRows = False
        Me.fgFiles.AllowUserToResizeColumns = False
        Me.fgFiles.AllowUserToResizeRows = False
        Me.fgFiles.BackgroundColor = System.Drawing.SystemColors.Window
        Me.fgFiles.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fgFiles.CausesValidation = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.fgFiles.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.fgFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.fgFiles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cfgFilename, Me.cfgProduct})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.fgFiles.DefaultCellStyle = DataGridViewCellStyle2
        Me.fgFiles.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.fgFiles.GridColor = System.Drawing.SystemColors.Control
        Me.fgFiles.Location = New System.Drawing.Point(12, 100)
        Me.fgFiles.Name = "fgFiles"
        Me.fgFiles.RowHeadersWidth = 24
        Me.fgFiles.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.fgFiles.Size = New System.Drawing.Size(610, 516)
        Me.fgFiles.TabIndex = 0
        Me.fgFiles.Visible = False
        '
        'cfgFilename
        '
        Me.cfgFilename.Frozen = True
        Me.cfgFilename.HeaderText = "filename"
        Me.cfgFilename.Name = "cfgFilename"
        Me.cfgFilename.ReadOnly = True
        Me.cfgFilename.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'cfgProduct
        '
        Me.cfgProduct.Frozen = True
        Me.cfgProduct.HeaderText = "product"
        Me.cfgProduct.Name = "cfgProduct"
        Me.cfgProduct.ReadOnly = True
        Me.cfgProduct.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cfgProduct.Width = 300
        '
        'opt_K20
        '
        Me.opt_K20.BackColor = System.Drawing.Color.Transparent
        Me.opt_K20.Checked = True
        Me.opt_K20.Location = New System.Drawing.Point(9, 12)
        Me.opt_K20.Name = "opt_K20"
        Me.opt_K20.Size = New System.Drawing.Size(142, 17)
        Me.opt_K20.TabIndex = 0
        Me.opt_K20.TabStop = True
        Me.opt_K20.Text = "20-l-apparatus  ( *.K20 )  "
        Me.opt_K20.UseVisualStyleBackColor = False
        '
        'opt_old
        '
        Me.opt_old.BackColor = System.Drawing.Color.Transparent
        Me.opt_old.Location = New System.Drawing.Point(393, 12)
        Me.opt_old.Name = "opt_old"
        Me.opt_old.Size = New System.Drawing.Size(142, 17)
        Me.opt_old.TabIndex = 1
        Me.opt_old.Text = "TELTEFEN6   ( K*.* )  "
        Me.opt_old.UseVisualStyleBackColor = False
        '
        'fr_Product
        '
        Me.fr_Product.BackColor = System.Drawing.SystemColors.Window
        Me.fr_Product.Controls.Add(Me.opt_1m3)
        Me.fr_Product.Controls.Add(Me.opt_old)
        Me.fr_Product.Controls.Add(Me.lbDefPath)
        Me.fr_Product.Controls.Add(Me.opt_K20)
        Me.fr_Product.Controls.Add(Me.cmdDefPath)
        Me.fr_Product.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fr_Product.Location = New System.Drawing.Point(12, 28)
        Me.fr_Product.Name = "fr_Product"
        Me.fr_Product.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fr_Product.Size = New System.Drawing.Size(610, 63)
        Me.fr_Product.TabIndex = 1
        Me.fr_Product.TabStop = False
        '
        'opt_1m3
        '
        Me.opt_1m3.BackColor = System.Drawing.Color.Transparent
        Me.opt_1m3.Location = New System.Drawing.Point(196, 12)
        Me.opt_1m3.Name = "opt_1m3"
        Me.opt_1m3.Size = New System.Drawing.Size(142, 17)
        Me.opt_1m3.TabIndex = 154
        Me.opt_1m3.Text = "1m3 - vessel  ( *.1m3 )  "
        Me.opt_1m3.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(694, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip2"
        '
        'MnuHelp
        '
        Me.MnuHelp.Name = "MnuHelp"
        Me.MnuHelp.Size = New System.Drawing.Size(41, 20)
        Me.MnuHelp.Text = "Help"
        '
        'pnlCmds
        '
        Me.pnlCmds.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.pnlCmds.Controls.Add(Me.cmdOpen)
        Me.pnlCmds.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlCmds.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCmds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCmds.Location = New System.Drawing.Point(640, 24)
        Me.pnlCmds.Name = "pnlCmds"
        Me.pnlCmds.Size = New System.Drawing.Size(54, 604)
        Me.pnlCmds.TabIndex = 4
        '
        'cmdOpen
        '
        Me.cmdOpen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpen.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdOpen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdOpen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpen.Image = CType(resources.GetObject("cmdOpen.Image"), System.Drawing.Image)
        Me.cmdOpen.Location = New System.Drawing.Point(6, 12)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(42, 42)
        Me.cmdOpen.TabIndex = 0
        Me.cmdOpen.TabStop = False
        Me.cmdOpen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdOpen, " open file ")
        Me.cmdOpen.UseVisualStyleBackColor = False
        '
        'K_OPEN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(694, 628)
        Me.Controls.Add(Me.pnlCmds)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.fr_Product)
        Me.Controls.Add(Me.fgFiles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "K_OPEN"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Open  -  product"
        CType(Me.fgFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fr_Product.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.pnlCmds.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdDefPath As System.Windows.Forms.Button
    Friend WithEvents lbDefPath As System.Windows.Forms.Label
    Friend WithEvents fgFiles As System.Windows.Forms.DataGridView
    Friend WithEvents cfgFilename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgProduct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents opt_K20 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_old As System.Windows.Forms.RadioButton
    Public WithEvents fr_Product As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pnlCmds As System.Windows.Forms.Panel
    Public WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents opt_1m3 As System.Windows.Forms.RadioButton

End Class
