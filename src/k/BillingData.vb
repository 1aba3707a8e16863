Namespace k
    ''' <summary>
    ''' One page of i.TabControlHost: the panel that holds a hosted form. AddPage returns it and
    ''' ShowPage brings it forward; its tab shows the form's Text.
    ''' </summary>
    Friend Class BillingData
        Inherits Panel

        Public ReadOnly Property Form As Form

        Public Sub New(ByVal content As Form)
            Form = content
            content.TopLevel = False
            content.FormBorderStyle = FormBorderStyle.None
            content.Dock = DockStyle.Fill
            Controls.Add(content)
        End Sub

        Public Overrides Property Text As String
            Get
                Return Form.Text
            End Get
            Set(ByVal value As String)
                Form.Text = value
            End Set
        End Property
    End Class
End Namespace
