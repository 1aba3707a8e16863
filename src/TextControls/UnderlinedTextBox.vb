' Draws a one-pixel underline along the bottom edge of the text box after each WM_PAINT message:
' red while it is focused and editable, black otherwise. The focus handlers save the background
' color, then turn it white for editable boxes.
Namespace TextControls
Class UnderlinedTextBox
    Inherits InputControls.CustomTextBox

    Private m_BackColor As System.Drawing.Color

#Region "公开方法"
    Protected Overrides Sub WndProc(ByRef e As System.Windows.Forms.Message)

        Dim b As Boolean

        ' The base control paints first, so the underline drawn afterwards stays on top; &HF is
        ' WM_PAINT.
        MyBase.WndProc(e)

        b = e.Msg = &HF

        If b = False Then
            Exit Sub
        End If

        ' The Graphics from CreateGraphics is disposed in Finally even if drawing throws.
        With CreateGraphics()
            Try

                If Focused And Not Me.ReadOnly Then
                    Using pen As New System.Drawing.Pen(System.Drawing.Color.Red, 1)
                        .DrawLine(pen, 0, Me.Height - 1, Me.Width, Me.Height - 1)
                    End Using
                Else
                    Using pen As New System.Drawing.Pen(System.Drawing.Color.Black, 1)
                        .DrawLine(pen, 0, Me.Height - 1, Me.Width, Me.Height - 1)
                    End Using
                End If
            Finally
                .Dispose()
            End Try
        End With

    End Sub
#End Region

#Region "处理焦点事件"
    Private Sub OnGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Saved before the ReadOnly check, so OnLostFocus restores the right color whether or not
        ' it was changed to white.
        m_BackColor = BackColor
        Dim b As Boolean = Not Me.ReadOnly
        If b = False Then
            Return
        End If

        BackColor = System.Drawing.Color.White
    End Sub
    Private Sub OnLostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        BackColor = m_BackColor
    End Sub
#End Region


End Class
End Namespace
