Imports System.Drawing.Drawing2D

Namespace ProgressControls
    ''' <summary>
    ''' Spinning ring of dots: NumberOfCircles places on a ring, the NumberOfVisibleCircles
    ''' behind the head drawn in CircleColor with falling opacity. A timer steps the head every
    ''' AnimationSpeed milliseconds between Start and Stop. With ShowPercentage the Percentage is
    ''' written in the middle.
    ''' </summary>
    Friend Class ProgressIndicator
        Inherits Control

        Private WithEvents _timer As New Timer()
        Private _head As Integer
        Private _circleColor As Color = Color.DarkGray
        Private _numberOfCircles As Integer = 8
        Private _numberOfVisibleCircles As Integer = 8
        Private _circleSize As Single = 1.0F
        Private _percentage As Single
        Private _showPercentage As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
            _timer.Interval = 100
        End Sub

        Public Sub Start()
            _timer.Start()
        End Sub

        Public Sub [Stop]()
            _timer.Stop()
        End Sub

        Public Property AnimationSpeed As Integer
            Get
                Return _timer.Interval
            End Get
            Set(ByVal value As Integer)
                _timer.Interval = Math.Max(1, value)
            End Set
        End Property

        Public Property CircleColor As Color
            Get
                Return _circleColor
            End Get
            Set(ByVal value As Color)
                _circleColor = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Dot diameter as a share of the distance between two dots.</summary>
        Public Property CircleSize As Single
            Get
                Return _circleSize
            End Get
            Set(ByVal value As Single)
                _circleSize = value
                Invalidate()
            End Set
        End Property

        Public Property NumberOfCircles As Integer
            Get
                Return _numberOfCircles
            End Get
            Set(ByVal value As Integer)
                _numberOfCircles = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        Public Property NumberOfVisibleCircles As Integer
            Get
                Return _numberOfVisibleCircles
            End Get
            Set(ByVal value As Integer)
                _numberOfVisibleCircles = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        Public Property Percentage As Single
            Get
                Return _percentage
            End Get
            Set(ByVal value As Single)
                _percentage = Math.Max(0, Math.Min(100, value))
                Invalidate()
            End Set
        End Property

        Public Property ShowPercentage As Boolean
            Get
                Return _showPercentage
            End Get
            Set(ByVal value As Boolean)
                _showPercentage = value
                Invalidate()
            End Set
        End Property

        Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
            _head = (_head + 1) Mod _numberOfCircles
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            Dim side As Single = Math.Min(Width, Height)
            Dim step1 As Double = 2 * Math.PI / _numberOfCircles
            Dim dot As Single = CSng(side / 2 * Math.Sin(step1 / 2) * _circleSize)
            Dim radius As Single = side / 2 - dot / 2 - 1
            Dim visible As Integer = Math.Min(_numberOfVisibleCircles, _numberOfCircles)
            For n As Integer = 0 To visible - 1
                Dim place As Integer = (_head - n + _numberOfCircles) Mod _numberOfCircles
                Dim angle As Double = place * step1 - Math.PI / 2
                Dim x As Single = CSng(Width / 2 + radius * Math.Cos(angle) - dot / 2)
                Dim y As Single = CSng(Height / 2 + radius * Math.Sin(angle) - dot / 2)
                Using b As New SolidBrush(Color.FromArgb(255 * (visible - n) \ visible, _circleColor))
                    e.Graphics.FillEllipse(b, x, y, dot, dot)
                End Using
            Next
            If _showPercentage Then
                TextRenderer.DrawText(e.Graphics, CInt(_percentage) & "%", Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
