<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K_SETT
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabSett = New System.Windows.Forms.TabControl
        Me.TabSettings = New System.Windows.Forms.TabPage
        Me.TabUsers = New System.Windows.Forms.TabPage
        Me.TabRights = New System.Windows.Forms.TabPage
        Me.fgSett = New System.Windows.Forms.DataGridView
        Me.fgUsers = New System.Windows.Forms.DataGridView
        Me.fgRights = New System.Windows.Forms.DataGridView
        Me.pnlCmd = New System.Windows.Forms.Panel
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lbNote = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabSett.SuspendLayout()
        Me.pnlCmd.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgSett, fgUsers, fgRights
        '
        For Each fg As System.Windows.Forms.DataGridView In New System.Windows.Forms.DataGridView() {Me.fgSett, Me.fgUsers, Me.fgRights}
            fg.AllowUserToAddRows = False
            fg.AllowUserToDeleteRows = False
            fg.AllowUserToResizeRows = False
            fg.RowHeadersVisible = False
            fg.BackgroundColor = System.Drawing.SystemColors.Window
            fg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
            fg.MultiSelect = False
            fg.Dock = System.Windows.Forms.DockStyle.Fill
        Next
        Me.fgSett.Name = "fgSett"
        Me.fgUsers.Name = "fgUsers"
        Me.fgRights.Name = "fgRights"
        '
        'TabSett
        '
        Me.TabSettings.Controls.Add(Me.fgSett)
        Me.TabSettings.Text = "Settings"
        Me.TabUsers.Controls.Add(Me.fgUsers)
        Me.TabUsers.Text = "Users"
        Me.TabRights.Controls.Add(Me.fgRights)
        Me.TabRights.Text = "Access rights"
        Me.TabSett.Controls.Add(Me.TabSettings)
        Me.TabSett.Controls.Add(Me.TabUsers)
        Me.TabSett.Controls.Add(Me.TabRights)
        Me.TabSett.Location = New System.Drawing.Point(0, 0)
        Me.TabSett.Name = "TabSett"
        Me.TabSett.SelectedIndex = 0
        Me.TabSett.Size = New System.Drawing.Size(640, 400)
        Me.TabSett.TabIndex = 0
        '
        'pnlCmd
        '
        Me.pnlCmd.Controls.Add(Me.cmdOK)
        Me.pnlCmd.Controls.Add(Me.cmdCancel)
        Me.pnlCmd.Controls.Add(Me.lbNote)
        Me.pnlCmd.Location = New System.Drawing.Point(0, 400)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.Size = New System.Drawing.Size(640, 44)
        Me.pnlCmd.TabIndex = 1
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(470, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(76, 28)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.cmdOK, " save settings ")
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(556, 8)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 28)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lbNote
        '
        Me.lbNote.BackColor = System.Drawing.Color.Transparent
        Me.lbNote.ForeColor = System.Drawing.Color.White
        Me.lbNote.Location = New System.Drawing.Point(8, 8)
        Me.lbNote.Name = "lbNote"
        Me.lbNote.Size = New System.Drawing.Size(450, 28)
        Me.lbNote.Text = "Click a choice or a True/False cell to change it."
        Me.lbNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'K_SETT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(640, 444)
        Me.Controls.Add(Me.TabSett)
        Me.Controls.Add(Me.pnlCmd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "K_SETT"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Settings"
        Me.TabSett.ResumeLayout(False)
        Me.pnlCmd.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabSett As System.Windows.Forms.TabControl
    Friend WithEvents TabSettings As System.Windows.Forms.TabPage
    Friend WithEvents TabUsers As System.Windows.Forms.TabPage
    Friend WithEvents TabRights As System.Windows.Forms.TabPage
    Friend WithEvents fgSett As System.Windows.Forms.DataGridView
    Friend WithEvents fgUsers As System.Windows.Forms.DataGridView
    Friend WithEvents fgRights As System.Windows.Forms.DataGridView
    Friend WithEvents pnlCmd As System.Windows.Forms.Panel
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lbNote As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
