<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRestore
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSelect = New System.Windows.Forms.Label()
        Me.pnlFiles = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdRestore = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSelect
        '
        Me.lblSelect.AutoSize = True
        Me.lblSelect.Location = New System.Drawing.Point(12, 9)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.TabIndex = 0
        Me.lblSelect.Text = "Choose the backups to copy over the game files:"
        '
        'pnlFiles
        '
        Me.pnlFiles.AutoScroll = True
        Me.pnlFiles.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlFiles.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.pnlFiles.Location = New System.Drawing.Point(12, 30)
        Me.pnlFiles.Name = "pnlFiles"
        Me.pnlFiles.Size = New System.Drawing.Size(516, 200)
        Me.pnlFiles.TabIndex = 1
        Me.pnlFiles.WrapContents = False
        '
        'cmdRestore
        '
        Me.cmdRestore.Location = New System.Drawing.Point(332, 240)
        Me.cmdRestore.Name = "cmdRestore"
        Me.cmdRestore.Size = New System.Drawing.Size(94, 26)
        Me.cmdRestore.TabIndex = 2
        Me.cmdRestore.Text = "&Restore"
        Me.cmdRestore.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(434, 240)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(94, 26)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmRestore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 276)
        Me.Controls.Add(Me.lblSelect)
        Me.Controls.Add(Me.pnlFiles)
        Me.Controls.Add(Me.cmdRestore)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmRestore"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Restore Files"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents pnlFiles As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmdRestore As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
