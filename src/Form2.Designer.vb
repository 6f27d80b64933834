<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label

    Private Sub InitializeComponent()
        Me.Label6 = New Label()
        Me.Label7 = New Label()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New Point(12, 12)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New Point(12, 36)
        '
        'Form2
        '
        Me.ClientSize = New Size(260, 70)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Text = "Update available"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
