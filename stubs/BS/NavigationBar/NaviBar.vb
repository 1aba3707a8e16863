' Stand-in for BS.NavigationBar, an outside navigation-bar control that no package registry
' serves: a plain container that shows its active band's caption above the band. Only the
' members the main window calls.
Imports System.ComponentModel

Namespace BS.NavigationBar
    Friend Enum NaviLayoutStyle
        [Default]
    End Enum

    Friend Class NaviBar
        Inherits Panel
        Implements ISupportInitialize

        Private _activeBand As NaviBand
        Private ReadOnly _caption As New Label()

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
            _caption.Dock = DockStyle.Top
            _caption.Height = 26
            _caption.TextAlign = ContentAlignment.MiddleLeft
            _caption.BackColor = SystemColors.ActiveCaption
            _caption.ForeColor = SystemColors.ActiveCaptionText
            Controls.Add(_caption)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property LayoutStyle As NaviLayoutStyle
        Public Property VisibleLargeButtons As Integer

        Public Property ActiveBand As NaviBand
            Get
                Return _activeBand
            End Get
            Set(ByVal value As NaviBand)
                _activeBand = value
                _caption.Text = If(value Is Nothing, "", value.Text)
                For Each c As Control In Controls
                    If TypeOf c Is NaviBand Then c.Visible = c Is value
                Next
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is NaviBand Then
                e.Control.Dock = DockStyle.Fill
                e.Control.BringToFront()
                If _activeBand Is Nothing Then ActiveBand = CType(e.Control, NaviBand)
            End If
        End Sub
    End Class
End Namespace
