' Stand-in for BS.NavigationBar.NaviBand (see NaviBar.vb): one band of the bar, whose ClientArea
' holds the band's controls.
Imports System.ComponentModel

Namespace BS.NavigationBar
    Friend Class NaviBand
        Inherits Panel

        Public ReadOnly Property ClientArea As New Panel()
        Public Property LayoutStyle As NaviLayoutStyle
        Public Property SmallImage As Image

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
            ClientArea.Dock = DockStyle.Fill
            Controls.Add(ClientArea)
        End Sub
    End Class
End Namespace
