Namespace fq
    ''' <summary>
    ''' The program's link-style command button: a flat button that lights up under the mouse,
    ''' with IconImage (IconSize) on the left when IconEnabled, and NoteText as its caption
    ''' (CommandText where NoteText is empty).
    ''' </summary>
    Friend Class CommandLinkButton
        Inherits Button

        Private _iconEnabled As Boolean
        Private _commandText As String = ""
        Private _noteText As String = ""
        Private _iconImage As Bitmap
        Private _iconSize As New Size(16, 16)
        Private _hover As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Property IconEnabled As Boolean
            Get
                Return _iconEnabled
            End Get
            Set(ByVal value As Boolean)
                _iconEnabled = value
                Invalidate()
            End Set
        End Property

        Public Property CommandText As String
            Get
                Return _commandText
            End Get
            Set(ByVal value As String)
                _commandText = value
                Invalidate()
            End Set
        End Property

        Public Property NoteText As String
            Get
                Return _noteText
            End Get
            Set(ByVal value As String)
                _noteText = value
                Invalidate()
            End Set
        End Property

        Public Property IconImage As Bitmap
            Get
                Return _iconImage
            End Get
            Set(ByVal value As Bitmap)
                _iconImage = value
                Invalidate()
            End Set
        End Property

        Public Property IconSize As Size
            Get
                Return _iconSize
            End Get
            Set(ByVal value As Size)
                _iconSize = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            _hover = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            _hover = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            If BackColor.A = 255 Then g.Clear(BackColor) Else InvokePaintBackground(Me, e)
            Dim rect As New Rectangle(0, 0, Width - 1, Height - 1)
            If _hover AndAlso Enabled Then
                Using b As New SolidBrush(Color.FromArgb(60, SystemColors.Highlight))
                    g.FillRectangle(b, rect)
                End Using
                g.DrawRectangle(SystemPens.Highlight, rect)
            End If
            Dim x As Integer = 4
            If _iconEnabled AndAlso _iconImage IsNot Nothing Then
                Dim iconRect As New Rectangle(x, (Height - _iconSize.Height) \ 2, _iconSize.Width, _iconSize.Height)
                If Enabled Then g.DrawImage(_iconImage, iconRect) Else ControlPaint.DrawImageDisabled(g, _iconImage, iconRect.X, iconRect.Y, BackColor)
                x = iconRect.Right + 4
            End If
            Dim caption As String = If(String.IsNullOrEmpty(_noteText), _commandText, _noteText)
            TextRenderer.DrawText(g, caption, Font, New Rectangle(x, 0, Width - x - 2, Height), If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class
End Namespace
