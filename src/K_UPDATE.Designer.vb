<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K_UPDATE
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
        Me.fgFiles = New System.Windows.Forms.DataGridView
        Me.lbSource = New System.Windows.Forms.Label
        Me.txtSource = New System.Windows.Forms.TextBox
        Me.chkFtp = New System.Windows.Forms.CheckBox
        Me.lbGeneration = New System.Windows.Forms.Label
        Me.txtGeneration = New System.Windows.Forms.TextBox
        Me.pnlCmd = New System.Windows.Forms.Panel
        Me.Trigger = New System.Windows.Forms.Label
        Me.cmdCheck = New System.Windows.Forms.Button
        Me.cmdInstall = New System.Windows.Forms.Button
        Me.lbNote = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlCmd.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgFiles
        '
        Me.fgFiles.AllowUserToAddRows = False
        Me.fgFiles.AllowUserToDeleteRows = False
        Me.fgFiles.AllowUserToResizeRows = False
        Me.fgFiles.BackgroundColor = System.Drawing.SystemColors.Window
        Me.fgFiles.Location = New System.Drawing.Point(8, 8)
        Me.fgFiles.Name = "fgFiles"
        Me.fgFiles.ReadOnly = True
        Me.fgFiles.RowHeadersVisible = False
        Me.fgFiles.Size = New System.Drawing.Size(504, 250)
        Me.fgFiles.TabIndex = 0
        '
        'lbSource
        '
        Me.lbSource.Location = New System.Drawing.Point(8, 268)
        Me.lbSource.Name = "lbSource"
        Me.lbSource.Size = New System.Drawing.Size(90, 20)
        Me.lbSource.Text = "Update source"
        '
        'txtSource
        '
        Me.txtSource.Location = New System.Drawing.Point(100, 266)
        Me.txtSource.MaxLength = 126
        Me.txtSource.Name = "txtSource"
        Me.txtSource.Size = New System.Drawing.Size(330, 20)
        Me.txtSource.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtSource, " folder or FTP address of the updates ")
        '
        'chkFtp
        '
        Me.chkFtp.Location = New System.Drawing.Point(440, 266)
        Me.chkFtp.Name = "chkFtp"
        Me.chkFtp.Size = New System.Drawing.Size(72, 20)
        Me.chkFtp.TabIndex = 2
        Me.chkFtp.Text = "FTP"
        '
        'lbGeneration
        '
        Me.lbGeneration.Location = New System.Drawing.Point(8, 294)
        Me.lbGeneration.Name = "lbGeneration"
        Me.lbGeneration.Size = New System.Drawing.Size(90, 20)
        Me.lbGeneration.Text = "Generation"
        '
        'txtGeneration
        '
        Me.txtGeneration.Location = New System.Drawing.Point(100, 292)
        Me.txtGeneration.MaxLength = 24
        Me.txtGeneration.Name = "txtGeneration"
        Me.txtGeneration.Size = New System.Drawing.Size(160, 20)
        Me.txtGeneration.TabIndex = 3
        '
        'pnlCmd
        '
        Me.pnlCmd.Controls.Add(Me.Trigger)
        Me.pnlCmd.Controls.Add(Me.cmdCheck)
        Me.pnlCmd.Controls.Add(Me.cmdInstall)
        Me.pnlCmd.Controls.Add(Me.lbNote)
        Me.pnlCmd.Location = New System.Drawing.Point(0, 322)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.Size = New System.Drawing.Size(520, 44)
        Me.pnlCmd.TabIndex = 4
        '
        'Trigger
        '
        Me.Trigger.BackColor = System.Drawing.Color.Yellow
        Me.Trigger.Location = New System.Drawing.Point(2, 2)
        Me.Trigger.Name = "Trigger"
        Me.Trigger.Size = New System.Drawing.Size(13, 13)
        Me.Trigger.Visible = False
        '
        'cmdCheck
        '
        Me.cmdCheck.Location = New System.Drawing.Point(330, 8)
        Me.cmdCheck.Name = "cmdCheck"
        Me.cmdCheck.Size = New System.Drawing.Size(86, 28)
        Me.cmdCheck.TabIndex = 5
        Me.cmdCheck.Text = "Check"
        Me.ToolTip1.SetToolTip(Me.cmdCheck, " look for newer files and download them ")
        Me.cmdCheck.UseVisualStyleBackColor = True
        '
        'cmdInstall
        '
        Me.cmdInstall.Enabled = False
        Me.cmdInstall.Location = New System.Drawing.Point(424, 8)
        Me.cmdInstall.Name = "cmdInstall"
        Me.cmdInstall.Size = New System.Drawing.Size(86, 28)
        Me.cmdInstall.TabIndex = 6
        Me.cmdInstall.Text = "Install"
        Me.ToolTip1.SetToolTip(Me.cmdInstall, " close TELTEFEN and install the downloaded files ")
        Me.cmdInstall.UseVisualStyleBackColor = True
        '
        'lbNote
        '
        Me.lbNote.BackColor = System.Drawing.Color.Transparent
        Me.lbNote.ForeColor = System.Drawing.Color.White
        Me.lbNote.Location = New System.Drawing.Point(18, 8)
        Me.lbNote.Name = "lbNote"
        Me.lbNote.Size = New System.Drawing.Size(300, 28)
        Me.lbNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'K_UPDATE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 366)
        Me.Controls.Add(Me.fgFiles)
        Me.Controls.Add(Me.lbSource)
        Me.Controls.Add(Me.txtSource)
        Me.Controls.Add(Me.chkFtp)
        Me.Controls.Add(Me.lbGeneration)
        Me.Controls.Add(Me.txtGeneration)
        Me.Controls.Add(Me.pnlCmd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "K_UPDATE"
        Me.ShowInTaskbar = False
        Me.Text = " Update"
        Me.pnlCmd.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fgFiles As System.Windows.Forms.DataGridView
    Friend WithEvents lbSource As System.Windows.Forms.Label
    Friend WithEvents txtSource As System.Windows.Forms.TextBox
    Friend WithEvents chkFtp As System.Windows.Forms.CheckBox
    Friend WithEvents lbGeneration As System.Windows.Forms.Label
    Friend WithEvents txtGeneration As System.Windows.Forms.TextBox
    Friend WithEvents pnlCmd As System.Windows.Forms.Panel
    Friend WithEvents Trigger As System.Windows.Forms.Label
    Friend WithEvents cmdCheck As System.Windows.Forms.Button
    Friend WithEvents cmdInstall As System.Windows.Forms.Button
    Friend WithEvents lbNote As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
