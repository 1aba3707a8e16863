Namespace ColorControls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CloseButton
    Inherits Control

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Vs Generated Code "
    Private components As ComponentModel.IContainer
    <DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New ComponentModel.Container
    End Sub
#End Region

End Class

End Namespace
