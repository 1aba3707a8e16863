Namespace Dialogs
''' <summary>
''' The message box with a title bar to drag by: App.Dialogs2.ConfirmDialog's window, holding the
''' message and the caption that its callers pass.
''' </summary>
Friend Class TitleDragForm
    Inherits App.Dialogs2.ConfirmDialog

    Public Sub New(ByVal message As String, ByVal title As String)
        MyBase.New(message, title)
    End Sub
End Class
End Namespace
