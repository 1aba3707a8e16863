' Declares, within the RichTextEditor user control, a delegate type whose handlers take a sender
' and a KeyPressInfo argument.
Namespace TextEditor
Partial Friend Class RichTextEditor
    Inherits System.Windows.Forms.UserControl

    Friend Delegate Sub ChangeHandler(ByVal sender As Object, ByVal e As fm.KeyPressInfo)

End Class
End Namespace
