Namespace App.Controls2
    ''' <summary>
    ''' The tip shown in a Dropdowns.ControlHostDropDown: a DialogHost with one line of text,
    ''' sized to it by WriteCaption.
    ''' </summary>
    Friend Class CaptionPanel
        Inherits App.Ui3.DialogHost

        Private ReadOnly _caption As New Label()

        Public Sub New()
            _caption.AutoSize = True
            _caption.Location = New Point(Padding.Left, Padding.Top)
            Controls.Add(_caption)
        End Sub

        Public Sub WriteCaption(ByVal text As String)
            _caption.Text = text
            Size = New Size(_caption.PreferredWidth + Padding.Horizontal + 2, _caption.PreferredHeight + Padding.Vertical + 2)
        End Sub
    End Class
End Namespace
