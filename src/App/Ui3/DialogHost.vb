' Reroutes dialog keys: Alt+F4 hides the parent container, Enter clicks the focused button, and
' every other key goes to the base handler. Returning True marks a key as handled.
Namespace App.Ui3
    Friend Class DialogHost

        Public Sub New()

            InitializeComponent()

        End Sub

        ''' <summary>
        ''' 按Alt+F4时隐藏父容器，按回车时点击当前按钮
        ''' </summary>
        ''' <param name="e"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Protected Overrides Function ProcessDialogKey(ByVal e As System.Windows.Forms.Keys) As Boolean
            Dim bl As Boolean = False
            Dim xian_ALT As Boolean
            Dim xian_F4 As Boolean
            Dim xian_ENTER As Boolean
            Dim isButton As Boolean

            ' Alt is a modifier flag, so it is tested by masking. F4 is compared through the
            ' KeyCode mask, so Alt+Shift+F4 also matches.
            xian_ALT = (e And Keys.Alt) = Keys.Alt
            If xian_ALT Then
                xian_F4 = (e And Keys.KeyCode) = Keys.F4
                If xian_F4 Then
                    ' The parent is hidden, not closed.
                    Me.Parent.Hide()
                    bl = True
                    Return bl
                End If
            End If

            xian_ENTER = (e And Keys.KeyCode) = Keys.Enter
            If xian_ENTER Then
                ' Enter is only consumed when a Button holds focus. Otherwise it falls through to
                ' base processing.
                isButton = TypeOf Me.ActiveControl Is Button
                If isButton Then
                    TryCast(Me.ActiveControl, Button).PerformClick()
                    bl = True
                    Return bl
                End If
            End If

            ' Unmatched keys keep their default dialog handling.
            bl = MyBase.ProcessDialogKey(e)

            Return bl
        End Function

    End Class
End Namespace
