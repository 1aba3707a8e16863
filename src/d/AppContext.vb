Namespace d
''' <summary>
''' My.MyProject under its renamed name: Current, Host, HostContainer and agkr are its forms
''' collection, whose type is HostForm, and HostForm.BSForm is the main window (My.Forms.BSForm).
''' </summary>
Friend NotInheritable Class AppContext
    Friend Shared ReadOnly Current As New HostForm()
    Friend Shared ReadOnly Host As HostForm = Current
    Friend Shared ReadOnly HostContainer As HostForm = Current
    Friend Shared ReadOnly agkr As HostForm = Current

    Friend NotInheritable Class HostForm
        Friend ReadOnly Property BSForm As App.Forms4.MainForm
            Get
                Return My.Forms.BSForm
            End Get
        End Property
    End Class
End Class
End Namespace
