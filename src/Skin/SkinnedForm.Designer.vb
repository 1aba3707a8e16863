Namespace Skin
    Partial Class SkinnedForm
        Inherits System.Windows.Forms.Form

        Private Sub InitializeComponent()
            Me.SuspendLayout()
            '
            'jieJVBASE
            '
            Me.ClientSize = New System.Drawing.Size(311, 178)
            Me.DoubleBuffered = True
            Me.HiddenBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.Name = "jieJVBASE"
            Me.Text = "jieJVBASE"
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
