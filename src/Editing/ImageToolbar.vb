' A user control pairing a text box with an image button, where callers read and write the box's
' text and hint text and the Action event fires on either Enter in the box or a button click.
Imports System.Windows.Forms

Namespace Editing
Partial Class ImageToolbar
    Inherits System.Windows.Forms.UserControl

    Friend Delegate Sub ActionHandler()

    Public Event Action As ActionHandler '回车或点击搜索按钮时触发

    Private backTextValue As Object = ""
    Private fileTextValue As Object = ""

    Public Function ReadEditorValue() As String
        Return Me.MyTextBox1.ReadText()
    End Function

    Public Sub WriteEditorValue(value As String)
        Me.MyTextBox1.Text = value
    End Sub

    Public Function ReadEditorText() As String
        ' Returns the hint text, not the typed content.
        Return Me.MyTextBox1.HintText
    End Function

    Public Sub WriteEditorText(value As String)
        Me.MyTextBox1.HintText = value
    End Sub

    '设置焦点
    Public Sub FocusEditor()
        Me.MyTextBox1.Focus()
    End Sub

    Private Sub MyTextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox1.KeyPress
        ' Chr(13) is the carriage return that Enter produces; marking it handled keeps the text
        ' box from processing the key itself.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            RaiseEvent Action()
        End If
    End Sub

    Private Sub PngButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles PngButton1.MouseClick
        ' Raises the same event as Enter.
        RaiseEvent Action()
    End Sub

End Class
End Namespace
