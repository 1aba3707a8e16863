Imports System.Drawing.Drawing2D

Namespace eu
    ''' <summary>
    ''' The program's busy indicator: NumberSpoke spokes from InnerCircleRadius to
    ''' OuterCircleRadius, SpokeThickness wide, in Color with falling opacity; while Active the
    ''' lead spoke moves one place every RotationSpeed milliseconds.
    ''' </summary>
    Friend Class LoadingCircle
        Inherits Control

        Public Enum CircleStyle
            [Default]
            MacOSX
        End Enum

        Private WithEvents _timer As New Timer()
        Private _lead As Integer
        Private _color As Color = Color.DarkGray
        Private _inner As Integer = 8
        Private _outer As Integer = 10
        Private _spokes As Integer = 10
        Private _thickness As Integer = 4

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
            _timer.Interval = 100
        End Sub

        Public Property Active As Boolean
            Get
                Return _timer.Enabled
            End Get
            Set(ByVal value As Boolean)
                _timer.Enabled = value
                Invalidate()
            End Set
        End Property

        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(ByVal value As Color)
                _color = value
                Invalidate()
            End Set
        End Property

        Public Property InnerCircleRadius As Integer
            Get
                Return _inner
            End Get
            Set(ByVal value As Integer)
                _inner = value
                Invalidate()
            End Set
        End Property

        Public Property OuterCircleRadius As Integer
            Get
                Return _outer
            End Get
            Set(ByVal value As Integer)
                _outer = value
                Invalidate()
            End Set
        End Property

        Public Property NumberSpoke As Integer
            Get
                Return _spokes
            End Get
            Set(ByVal value As Integer)
                _spokes = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        Public Property SpokeThickness As Integer
            Get
                Return _thickness
            End Get
            Set(ByVal value As Integer)
                _thickness = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        Public Property RotationSpeed As Integer
            Get
                Return _timer.Interval
            End Get
            Set(ByVal value As Integer)
                _timer.Interval = Math.Max(1, value)
            End Set
        End Property

        Public Property StylePreset As CircleStyle

        Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
            _lead = (_lead + 1) Mod _spokes
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            Dim cx As Single = Width / 2.0F, cy As Single = Height / 2.0F
            For n As Integer = 0 To _spokes - 1
                Dim angle As Double = 2 * Math.PI * ((_lead - n + _spokes) Mod _spokes) / _spokes
                Dim alpha As Integer = If(Active, 255 * (_spokes - n) \ _spokes, 255 \ 3)
                Using p As New Pen(Drawing.Color.FromArgb(alpha, _color), _thickness)
                    p.StartCap = LineCap.Round
                    p.EndCap = LineCap.Round
                    e.Graphics.DrawLine(p, CSng(cx + _inner * Math.Cos(angle)), CSng(cy + _inner * Math.Sin(angle)), CSng(cx + _outer * Math.Cos(angle)), CSng(cy + _outer * Math.Sin(angle)))
                End Using
            Next
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
