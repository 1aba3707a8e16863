Namespace fm
    ''' <summary>
    ''' A key pressed in TextEditor.RichTextEditor, handed to the host's handler: the key, and the
    ''' text the host gives back to be typed in its place (empty: the editor's own shortcuts run).
    ''' </summary>
    Friend Class KeyPressInfo
        Public ReadOnly KeyData As Keys
        Public Text As String = ""

        Public Sub New(ByVal e As KeyEventArgs)
            KeyData = e.KeyData
        End Sub
    End Class
End Namespace
