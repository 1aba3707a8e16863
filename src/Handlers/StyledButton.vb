Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Handlers
    ''' <summary>
    ''' The program's glass ("crystal") button: a rounded body in BaseColor with a light top
    ''' half, drawn at CoverAlpha at rest, EnterAlpha under the mouse and DownAlpha while pressed;
    ''' ButtonText (the control's Text) centred in FocusTextColor. Clicks come as Click and
    ''' MouseClick, as on any control; it is a UserControl, whose Load some screens handle.
    ''' </summary>
    Friend Class StyledButton
        Inherits UserControl

        Private _baseColor As Color = Color.MediumAquamarine
        Private _focusTextColor As Color = Color.Black
        Private _coverAlpha As Integer = 192
        Private _enterAlpha As Integer = 255
        Private _downAlpha As Integer = 255
        Private _hover As Boolean
        Private _down As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Cursor = Cursors.Hand
        End Sub

        Public Property BaseColor As Color
            Get
                Return _baseColor
            End Get
            Set(ByVal value As Color)
                _baseColor = value
                Invalidate()
            End Set
        End Property

        <Browsable(True)>
        Public Property ButtonText As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Property CoverAlpha As Integer
            Get
                Return _coverAlpha
            End Get
            Set(ByVal value As Integer)
                _coverAlpha = value
                Invalidate()
            End Set
        End Property

        Public Property DownAlpha As Integer
            Get
                Return _downAlpha
            End Get
            Set(ByVal value As Integer)
                _downAlpha = value
                Invalidate()
            End Set
        End Property

        Public Property EnterAlpha As Integer
            Get
                Return _enterAlpha
            End Get
            Set(ByVal value As Integer)
                _enterAlpha = value
                Invalidate()
            End Set
        End Property

        Public Property FocusTextColor As Color
            Get
                Return _focusTextColor
            End Get
            Set(ByVal value As Color)
                _focusTextColor = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            _hover = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            _hover = False
            _down = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then _down = True
            Invalidate()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            _down = False
            Invalidate()
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnEnabledChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim alpha As Integer = If(_down, _downAlpha, If(_hover, _enterAlpha, _coverAlpha))
            alpha = Math.Max(0, Math.Min(255, alpha))
            Dim body As Color = If(Enabled, _baseColor, Color.Silver)
            Dim rect As New Rectangle(0, 0, Width, Height)
            Using path As GraphicsPath = Rendering.RoundedRectangleBuilder.CreateRoundedRectanglePath(rect, Math.Min(16, Height \ 2), 1, True)
                Using b As New SolidBrush(Color.FromArgb(alpha, body))
                    g.FillPath(b, path)
                End Using
                Dim top As New Rectangle(rect.X, rect.Y, rect.Width, Math.Max(1, rect.Height \ 2))
                Using gloss As New LinearGradientBrush(top, Color.FromArgb(alpha * 2 \ 3, Color.White), Color.FromArgb(alpha \ 6, Color.White), LinearGradientMode.Vertical)
                    Dim clip As Region = g.Clip
                    g.SetClip(path, CombineMode.Intersect)
                    g.FillRectangle(gloss, top)
                    g.Clip = clip
                End Using
                Using p As New Pen(ControlPaint.Dark(body))
                    g.DrawPath(p, path)
                End Using
            End Using
            Dim offset As Integer = If(_down, 1, 0)
            TextRenderer.DrawText(g, Text, Font, New Rectangle(offset, offset, Width, Height), If(Enabled, _focusTextColor, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class
End Namespace
