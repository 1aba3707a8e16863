' Partial form code: clicking CrystalButton1 opens a modal confirmation dialog built from two
' empty strings, and both load handlers do nothing.
Namespace dv
Partial Class MainForm
    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Private Sub CrystalButton1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles CrystalButton1.Load

    End Sub

    Private Sub CrystalButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles CrystalButton1.MouseClick
        Dim ins As New App.Dialogs2.ConfirmDialog("", "")
        ' ShowDialog blocks until the dialog closes, and an OK result leads to no action here.
        If ins.ShowDialog = DialogResult.OK Then

        End If
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
