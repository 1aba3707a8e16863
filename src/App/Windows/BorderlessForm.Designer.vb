Namespace App.Windows
Partial Class BorderlessForm
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'BorderlessForm
        '
        Me.ClientSize = New System.Drawing.Size(306, 163)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "模糊窗体"
        Me.Text = "模糊窗体"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
