<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class swatInterface
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ProjectButton = New System.Windows.Forms.Button
        Me.ProjectLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ProjectButton
        '
        Me.ProjectButton.Location = New System.Drawing.Point(12, 12)
        Me.ProjectButton.Name = "ProjectButton"
        Me.ProjectButton.Size = New System.Drawing.Size(120, 23)
        Me.ProjectButton.TabIndex = 0
        Me.ProjectButton.Text = "Choose project..."
        Me.ProjectButton.UseVisualStyleBackColor = True
        '
        'ProjectLabel
        '
        Me.ProjectLabel.AutoSize = True
        Me.ProjectLabel.Location = New System.Drawing.Point(12, 48)
        Me.ProjectLabel.Name = "ProjectLabel"
        Me.ProjectLabel.TabIndex = 1
        Me.ProjectLabel.Text = "No project chosen"
        '
        'swatInterface
        '
        Me.ClientSize = New System.Drawing.Size(400, 80)
        Me.Controls.Add(Me.ProjectLabel)
        Me.Controls.Add(Me.ProjectButton)
        Me.Name = "swatInterface"
        Me.Text = "MWSWAT"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProjectButton As System.Windows.Forms.Button
    Friend WithEvents ProjectLabel As System.Windows.Forms.Label
End Class
