<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class K_VARS
#Region "Windows Form Designer generated code "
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
	Public WithEvents CmdRefresh As System.Windows.Forms.Button
	Public WithEvents Cnt As System.Windows.Forms.Label
	Public WithEvents pnlCmd As System.Windows.Forms.Panel
	Friend WithEvents myTab As System.Windows.Forms.TabControl
	Friend WithEvents tpar As System.Windows.Forms.TabPage
	Friend WithEvents fg As System.Windows.Forms.DataGridView
	Public WithEvents ComIcon As System.Windows.Forms.PictureBox
	Friend WithEvents col_addr As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents col_decimal As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents col_hex As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents col_descr As System.Windows.Forms.DataGridViewTextBoxColumn
	Public WithEvents Trigger As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K_VARS))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdRefresh = New System.Windows.Forms.Button
        Me.ComIcon = New System.Windows.Forms.PictureBox
        Me.pnlCmd = New System.Windows.Forms.Panel
        Me.Cnt = New System.Windows.Forms.Label
        Me.Trigger = New System.Windows.Forms.Label
        Me.myTab = New System.Windows.Forms.TabControl
        Me.tpar = New System.Windows.Forms.TabPage
        Me.fg = New System.Windows.Forms.DataGridView
        Me.col_addr = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col_decimal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col_hex = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col_descr = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.ComIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCmd.SuspendLayout()
        Me.myTab.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdRefresh
        '
        Me.CmdRefresh.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRefresh.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRefresh.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.CmdRefresh.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CmdRefresh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CmdRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRefresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRefresh.Image = CType(resources.GetObject("CmdRefresh.Image"), System.Drawing.Image)
        Me.CmdRefresh.Location = New System.Drawing.Point(6, 8)
        Me.CmdRefresh.Name = "CmdRefresh"
        Me.CmdRefresh.Size = New System.Drawing.Size(42, 42)
        Me.CmdRefresh.TabIndex = 2
        Me.CmdRefresh.TabStop = False
        Me.CmdRefresh.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdRefresh, " refresh ")
        Me.CmdRefresh.UseVisualStyleBackColor = False
        '
        'ComIcon
        '
        Me.ComIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComIcon.Image = CType(resources.GetObject("ComIcon.Image"), System.Drawing.Image)
        Me.ComIcon.Location = New System.Drawing.Point(10, 325)
        Me.ComIcon.Name = "ComIcon"
        Me.ComIcon.Size = New System.Drawing.Size(40, 22)
        Me.ComIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ComIcon.TabIndex = 65
        Me.ComIcon.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ComIcon, " no connection ... ")
        Me.ComIcon.Visible = False
        '
        'pnlCmd
        '
        Me.pnlCmd.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.pnlCmd.Controls.Add(Me.ComIcon)
        Me.pnlCmd.Controls.Add(Me.CmdRefresh)
        Me.pnlCmd.Controls.Add(Me.Cnt)
        Me.pnlCmd.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlCmd.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCmd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCmd.Location = New System.Drawing.Point(470, 0)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.Size = New System.Drawing.Size(54, 356)
        Me.pnlCmd.TabIndex = 0
        Me.pnlCmd.TabStop = True
        '
        'Cnt
        '
        Me.Cnt.BackColor = System.Drawing.Color.Transparent
        Me.Cnt.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cnt.ForeColor = System.Drawing.Color.White
        Me.Cnt.Location = New System.Drawing.Point(3, 300)
        Me.Cnt.Name = "Cnt"
        Me.Cnt.Size = New System.Drawing.Size(47, 17)
        Me.Cnt.TabIndex = 3
        Me.Cnt.Text = "0"
        Me.Cnt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Cnt.Visible = False
        '
        'Trigger
        '
        Me.Trigger.BackColor = System.Drawing.Color.Yellow
        Me.Trigger.Cursor = System.Windows.Forms.Cursors.Default
        Me.Trigger.ForeColor = System.Drawing.Color.Black
        Me.Trigger.Location = New System.Drawing.Point(445, 0)
        Me.Trigger.Name = "Trigger"
        Me.Trigger.Size = New System.Drawing.Size(13, 13)
        Me.Trigger.TabIndex = 4
        Me.Trigger.Visible = False
        '
        'myTab
        '
        Me.myTab.Controls.Add(Me.tpar)
        Me.myTab.Location = New System.Drawing.Point(8, 8)
        Me.myTab.Name = "myTab"
        Me.myTab.SelectedIndex = 0
        Me.myTab.Size = New System.Drawing.Size(450, 336)
        Me.myTab.TabIndex = 0
        '
        'tpar
        '
        Me.tpar.Location = New System.Drawing.Point(4, 22)
        Me.tpar.Name = "tpar"
        Me.tpar.Size = New System.Drawing.Size(442, 310)
        Me.tpar.TabIndex = 3
        Me.tpar.Text = " parameters     "
        Me.tpar.UseVisualStyleBackColor = True
        '
        'fg
        '
        Me.fg.AllowUserToAddRows = False
        Me.fg.AllowUserToDeleteRows = False
        Me.fg.AllowUserToResizeColumns = False
        Me.fg.AllowUserToResizeRows = False
        Me.fg.BackgroundColor = System.Drawing.SystemColors.Window
        Me.fg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.WindowText
        Me.fg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.fg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.fg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_addr, Me.col_decimal, Me.col_hex, Me.col_descr})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.fg.DefaultCellStyle = DataGridViewCellStyle2
        Me.fg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.fg.GridColor = System.Drawing.SystemColors.Control
        Me.fg.Location = New System.Drawing.Point(12, 32)
        Me.fg.MultiSelect = False
        Me.fg.Name = "fg"
        Me.fg.RowHeadersVisible = False
        Me.fg.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fg.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.fg.RowTemplate.Height = 20
        Me.fg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.fg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.fg.ShowCellErrors = False
        Me.fg.ShowCellToolTips = False
        Me.fg.ShowEditingIcon = False
        Me.fg.ShowRowErrors = False
        Me.fg.Size = New System.Drawing.Size(438, 305)
        Me.fg.TabIndex = 1
        Me.fg.Visible = False
        '
        'col_addr
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.col_addr.DefaultCellStyle = DataGridViewCellStyle4
        Me.col_addr.HeaderText = "addr"
        Me.col_addr.Name = "col_addr"
        Me.col_addr.ReadOnly = True
        Me.col_addr.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.col_addr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_addr.Width = 60
        '
        'col_decimal
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.col_decimal.DefaultCellStyle = DataGridViewCellStyle5
        Me.col_decimal.HeaderText = "decimal"
        Me.col_decimal.Name = "col_decimal"
        Me.col_decimal.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.col_decimal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'col_hex
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.col_hex.DefaultCellStyle = DataGridViewCellStyle6
        Me.col_hex.HeaderText = "hex"
        Me.col_hex.Name = "col_hex"
        Me.col_hex.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.col_hex.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'col_descr
        '
        Me.col_descr.HeaderText = "description"
        Me.col_descr.Name = "col_descr"
        Me.col_descr.ReadOnly = True
        Me.col_descr.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.col_descr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'K_VARS
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(524, 356)
        Me.Controls.Add(Me.fg)
        Me.Controls.Add(Me.myTab)
        Me.Controls.Add(Me.pnlCmd)
        Me.Controls.Add(Me.Trigger)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(132, 118)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "K_VARS"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.ComIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCmd.ResumeLayout(False)
        Me.pnlCmd.PerformLayout()
        Me.myTab.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
