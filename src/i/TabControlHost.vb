Imports System.Drawing.Drawing2D

Namespace i
    ''' <summary>
    ''' The program's tab host: each page holds a form (TabHost.AddPage), shown beside a strip of
    ''' tabs along the top or the left (Alignment). The strip is ItemHeight thick; a tab runs
    ''' TabWidth along it, the first one Spacing from the edge, the next TabMargin further on;
    ''' its outline is a polygon that a
    ''' CreateTabShape handler may replace. Tabs are filled with FocusColor when selected,
    ''' HoverColor under the mouse and InactiveTabColor otherwise, outlined in BorderColor, with
    ''' the form's Text in TextColor; the strip is HeaderColor. With ShowCloseButton each tab has
    ''' a close mark that closes its form, and a closed form's page goes.
    ''' </summary>
    Friend Class TabControlHost
        Inherits Control

        Public Enum TabAlignment
            Top
            Left
        End Enum

        ''' <summary>The outline of one tab: Points relative to the tab's corner, Width wide.</summary>
        Public Class TabShape
            Inherits EventArgs
            Public Points As Point()
            Public Width As Integer
            Public Sub New(ByVal tabWidth As Integer, ByVal tabHeight As Integer)
                Width = tabWidth
                Points = New Point() {New Point(0, tabHeight), New Point(0, 0), New Point(tabWidth, 0), New Point(tabWidth, tabHeight)}
            End Sub
        End Class

        Public Event CreateTabShape(ByVal sender As Object, ByVal e As TabShape)

        Private ReadOnly _pages As New List(Of k.BillingData)
        Private _selected As k.BillingData
        Private _hover As Integer = -1

        Public Property HeaderColor As Color = Color.Transparent
        Public Property InactiveTabColor As Color = Color.Gainsboro
        Public Property BorderColor As Color = Color.Gray
        Public Property HoverColor As Color = Color.LightBlue
        Public Property ShowCloseButton As Boolean
        Public Property Multiline As Boolean
        Public Property AllowDrag As Boolean
        Public Property Renderer As Object
        Public Property Smoothing As SmoothingMode = SmoothingMode.AntiAlias
        Public Property TextColor As Color = Color.Black
        Public Property DisabledColor As Color = Color.Gray
        Public Property ShadowColor As Color = Color.White
        Public Property FocusColor As Color = Color.White
        Public Property Alignment As TabAlignment = TabAlignment.Top
        Public Property TabBackgroundImage As Image
        Public Property NormalImage As Image
        Public Property HoverImage As Image
        Public Property ShowFocus As Boolean
        Public Property ItemHeight As Integer = 22
        Public Property ItemSize As Size
        Public Property TabWidth As Integer = 100
        Public Property TabPadding As Integer
        Public Property TabMargin As Integer
        Public Property Spacing As Integer
        Public Property ColumnCount As Integer = 1
        Public Property AllowReorder As Boolean
        Public Property ImageSize As Size
        Public Property Wrap As Boolean
        Public Property MaxWidth As Integer

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public ReadOnly Property TabHost As TabControlHost
            Get
                Return Me
            End Get
        End Property

        Public Function AddPage(ByVal content As Form) As k.BillingData
            Dim page As New k.BillingData(content)
            _pages.Add(page)
            Controls.Add(page)
            AddHandler content.FormClosed, Sub() RemovePage(page)
            AddHandler content.TextChanged, Sub() Invalidate()
            content.Show()
            ShowPage(page)
            Return page
        End Function

        Public Sub ShowPage(ByVal page As k.BillingData)
            If page Is Nothing OrElse Not _pages.Contains(page) Then Return
            _selected = page
            For Each p As k.BillingData In _pages
                p.Visible = p Is page
            Next
            PerformLayout()
            Invalidate()
        End Sub

        Private Sub RemovePage(ByVal page As k.BillingData)
            Dim index As Integer = _pages.IndexOf(page)
            If index < 0 Then Return
            _pages.RemoveAt(index)
            Controls.Remove(page)
            If _selected Is page Then
                _selected = Nothing
                If _pages.Count > 0 Then ShowPage(_pages(Math.Min(index, _pages.Count - 1)))
            End If
            Invalidate()
        End Sub

        Private Function TabBounds(ByVal index As Integer) As Rectangle
            If Alignment = TabAlignment.Left Then
                Return New Rectangle(0, Spacing + index * (TabWidth + TabMargin), ItemHeight, TabWidth)
            End If
            Return New Rectangle(Spacing + index * (TabWidth + TabMargin), 0, TabWidth, ItemHeight)
        End Function

        Private Function CloseBounds(ByVal tab As Rectangle) As Rectangle
            Return New Rectangle(tab.Right - 16, tab.Top + (tab.Height - 10) \ 2, 10, 10)
        End Function

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                If Alignment = TabAlignment.Left Then Return New Rectangle(ItemHeight, 0, Math.Max(0, Width - ItemHeight), Height)
                Return New Rectangle(0, ItemHeight, Width, Math.Max(0, Height - ItemHeight))
            End Get
        End Property

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            For Each p As k.BillingData In _pages
                p.Bounds = DisplayRectangle
            Next
            MyBase.OnLayout(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = Smoothing
            Dim strip As Rectangle = If(Alignment = TabAlignment.Left, New Rectangle(0, 0, ItemHeight, Height), New Rectangle(0, 0, Width, ItemHeight))
            Using b As New SolidBrush(HeaderColor)
                g.FillRectangle(b, strip)
            End Using
            For n As Integer = 0 To _pages.Count - 1
                Dim r As Rectangle = TabBounds(n)
                Dim shape As New TabShape(r.Width, r.Height)
                RaiseEvent CreateTabShape(Me, shape)
                Dim pts As Point() = Array.ConvertAll(shape.Points, Function(pt) New Point(pt.X + r.X, pt.Y + r.Y))
                Dim fill As Color = If(_pages(n) Is _selected, FocusColor, If(n = _hover, HoverColor, InactiveTabColor))
                Using b As New SolidBrush(fill), p As New Pen(BorderColor)
                    g.FillPolygon(b, pts)
                    g.DrawPolygon(p, pts)
                End Using
                Dim textRect As Rectangle = r
                If ShowCloseButton Then
                    textRect.Width -= 16
                    Dim c As Rectangle = CloseBounds(r)
                    Using p As New Pen(TextColor, 1.5F)
                        g.DrawLine(p, c.Left + 2, c.Top + 2, c.Right - 2, c.Bottom - 2)
                        g.DrawLine(p, c.Right - 2, c.Top + 2, c.Left + 2, c.Bottom - 2)
                    End Using
                End If
                TextRenderer.DrawText(g, _pages(n).Text, Font, textRect, TextColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub

        Private Function HitTab(ByVal pt As Point) As Integer
            For n As Integer = 0 To _pages.Count - 1
                If TabBounds(n).Contains(pt) Then Return n
            Next
            Return -1
        End Function

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            Dim n As Integer = HitTab(e.Location)
            If n <> _hover Then
                _hover = n
                Invalidate()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            _hover = -1
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            Dim n As Integer = HitTab(e.Location)
            If n >= 0 Then
                If ShowCloseButton AndAlso CloseBounds(TabBounds(n)).Contains(e.Location) Then
                    _pages(n).Form.Close()
                Else
                    ShowPage(_pages(n))
                End If
            End If
            MyBase.OnMouseClick(e)
        End Sub
    End Class
End Namespace
