' Defines a small transparent Windows Forms button that draws one glyph in its ForeColor: a close
' cross, or a bar above a down arrow when the style is DropDown. Mouse enter and leave set a hover
' flag and invalidate, so OnPaint runs again. Highlight, shadow and border colors are
' designer-visible properties, each with a ShouldSerialize/Reset pair that compares against a
' system-color default. The constructor resets all three to those defaults. SetRenderMode
' repaints, but SetButtonStyle only stores the value, so the new glyph appears on the next
' repaint.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace ColorControls

Friend Class CloseButton

    ''' <summary>
    ''' Set by the MouseEnter and MouseLeave handlers and read only by OnPaint.
    ''' </summary>
    Private isMouseOver As Boolean = False

#Region "获取设置边框颜色"
    Private _highlightColor As Color
    Private _shadowColor As Color
    Private _borderColor As Color
    Private _buttonStyle As ButtonStyle
    Private _renderMode As ToolStripRenderMode

    ''' <summary>
    ''' Defaults shared by the Reset methods and the ShouldSerialize methods.
    ''' </summary>
    Private ReadOnly _defaultHighlightColor As Color = SystemColors.ControlLightLight
    Private ReadOnly _defaultShadowColor As Color = SystemColors.ControlDark
    Private ReadOnly _defaultBorderColor As Color = SystemColors.ControlDarkDark

    Friend Function GetRenderMode() As ToolStripRenderMode
        Return _renderMode
    End Function

    Friend Sub SetRenderMode(ByVal value As ToolStripRenderMode)
        _renderMode = value
        Invalidate()
    End Sub

    Public Function GetButtonStyle() As ButtonStyle
        Return _buttonStyle
    End Function

    Public Sub SetButtonStyle(ByVal value As ButtonStyle)
        _buttonStyle = value
    End Sub

    <Category("Appearance"), Browsable(True)> Public Property HighlightColor As Color
        Get
            Return _highlightColor
        End Get
        Set(ByVal value As Color)
            _highlightColor = value
        End Set
    End Property

    ''' <summary>
    ''' The designer calls this by naming convention; returning False leaves the color out of
    ''' generated code and shows it as not changed.
    ''' </summary>
    Public Function ShouldSerializeHighlightColor() As Boolean
        Return _highlightColor <> _defaultHighlightColor
    End Function

    Public Sub ResetHighlightColor()
        _highlightColor = _defaultHighlightColor
    End Sub

    <Browsable(True), Category("Appearance")> Public Property ShadowColor As Color
        Get
            Return _shadowColor
        End Get
        Set(ByVal value As Color)
            _shadowColor = value
        End Set
    End Property

    Public Function ShouldSerializeShadowColor() As Boolean
        Return _shadowColor <> _defaultShadowColor
    End Function

    Public Sub ResetShadowColor()
        _shadowColor = _defaultShadowColor
    End Sub

    <Browsable(True), Category("Appearance")> Public Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(ByVal value As Color)
            _borderColor = value
        End Set
    End Property

    Public Function ShouldSerializeBorderColor() As Boolean
        Return _borderColor <> _defaultBorderColor
    End Function

    Public Sub ResetBorderColor()
        _borderColor = _defaultBorderColor
    End Sub

    <DebuggerStepThrough()>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Downward triangle 12 pixels wide with its tip at (5,6), used for the drop-down arrow.
        Dim points1() As Point = {
            New Point(0, 0),
            New Point(11, 0),
            New Point(5, 6)
        }
        ' Twelve vertices tracing the outline of a cross inside an 11 by 9 box; the arms meet at
        ' (5,3) and (5,5).
        Dim points As Point() = {
            New System.Drawing.Point(0, 0),
            New System.Drawing.Point(2, 0),
            New System.Drawing.Point(5, 3),
            New System.Drawing.Point(8, 0),
            New System.Drawing.Point(10, 0),
            New System.Drawing.Point(6, 4),
            New System.Drawing.Point(10, 8),
            New System.Drawing.Point(8, 8),
            New System.Drawing.Point(5, 5),
            New System.Drawing.Point(2, 8),
            New System.Drawing.Point(0, 8),
            New System.Drawing.Point(4, 4)
        }
        Dim ClickRect As Rectangle = Nothing
        ClickRect.Size = New Size(Me.Width - 1, Me.Height - 1)
        Dim flag2 As Boolean = Me.isMouseOver
        If flag2 Then
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            e.Graphics.SmoothingMode = SmoothingMode.Default
        End If
        Dim polygon As GraphicsPath = New GraphicsPath()
        Dim matrix As Matrix = New Matrix()
        ' VB "/" divides as floating point and CInt rounds half to even, so Height 20 gives 4.5 +
        ' 1 = 5.5, which becomes 6, and Width 21 gives x = 5.
        Dim x As Integer = CInt((Me.Width - 11) / 2)
        Dim n As Integer = CInt((Me.Height - 11) / 2 + 1)
        Dim flag As Boolean = (Me._buttonStyle = ButtonStyle.DropDown)
        Dim foreBrush As SolidBrush = New SolidBrush(Me.ForeColor)
        If flag Then
            ' The bar covers rows n and n+1, and the arrow is shifted to n+3, which leaves a
            ' one-pixel gap at n+2.
            e.Graphics.FillRectangle(foreBrush, x, n, 11, 2)
            polygon.AddPolygon(points1)
            matrix.Translate(x, n + 3)
            polygon.Transform(matrix)
            e.Graphics.FillPolygon(foreBrush, polygon.PathPoints)
        Else
            polygon.AddPolygon(points)
            matrix.Translate(x, n)
            polygon.Transform(matrix)
            ' The outline is drawn before the fill so the cross's edge pixels are covered as well
            ' as its interior.
            Using outlinePen As Pen = New Pen(Me.ForeColor)
                e.Graphics.DrawPolygon(outlinePen, polygon.PathPoints)
            End Using
            e.Graphics.FillPolygon(foreBrush, polygon.PathPoints)
        End If
        polygon.Dispose()
        matrix.Dispose()
        foreBrush.Dispose()
    End Sub

    Private Sub ButtonMouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Me.isMouseOver = True
        Invalidate()
    End Sub

    Private Sub ButtonMouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Me.isMouseOver = False
        Invalidate()
    End Sub

#End Region

    Public Sub New()
        InitializeComponent()
        Me.SuspendLayout()
        ' WinForms accepts Color.Transparent as BackColor only after this style is enabled, so
        ' this line must come before the next one.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.BackColor = Color.Transparent
        Me.ResetHighlightColor()
        Me.ResetShadowColor()
        Me.ResetBorderColor()
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' OnPaint checks only for DropDown, and any other value draws the cross.
    ''' </summary>
    Public Enum ButtonStyle
        Close = 0
        DropDown = 1
    End Enum

End Class

End Namespace
