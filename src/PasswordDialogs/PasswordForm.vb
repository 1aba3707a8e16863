Imports AppCore
Imports Dialogs
Namespace PasswordDialogs
Partial Friend Class PasswordForm

    Private Sub PasswordForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.HiddenBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.ImagedComboBox1.Text = CStr(Settings2.DecryptValue(Settings2.ReadRegistryStringC(), ""))
        Me.MyTextBox1.Text = CStr(Settings2.DecryptValue(Settings2.ReadRegistryStringD(), ""))
    End Sub
    Private Sub CrystalButton1_Click(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CrystalButton1.MouseClick
        ' Nothing is saved unless both fields pass their required and pattern checks, so a failed
        ' check leaves the stored values unchanged.
        If Me.validator1.Validate = False Then
            Return
        End If
        Settings2.WriteRegistryValueC(Settings2.EncryptValue(Me.ImagedComboBox1.Text, ""))
        Settings2.WriteRegistryValueD(Settings2.EncryptValue(Me.MyTextBox1.Text, ""))
        ' Confirmation appears only after both writes have returned.
        Dim dlg As TitleDragForm = New TitleDragForm("", "")
        dlg.TopMost = True
        dlg.ShowDialog()
    End Sub
End Class
End Namespace
