' Code behind a welcome dialog: on load it sets the greeting label, both buttons close the form,
' and the link label opens a web address through the operating system's default handler.
Namespace cx
Friend Class WelcomeForm
    Private Sub WelcomeForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Sets the greeting on Label4; Label8 keeps its designer version text.
        Me.Label4.Text = "欢迎使用 迅捷宝"
    End Sub

    Private Sub PngButton1_Click(sender As Object, e As EventArgs) Handles PngButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Does the same as PngButton1, so either control dismisses the form.
    ''' </summary>
    Private Sub CommandLink1_Click(sender As Object, e As EventArgs) Handles CommandLink1.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.clothing-pos.example")
    End Sub
End Class
End Namespace
