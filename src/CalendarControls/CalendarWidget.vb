' Draws a calendar card showing today's month, day number and weekday over a background panel
' filled and outlined in one accent colour, plus an icon panel. Panel1_Paint draws the background
' from _BorderColor. Panel2_Paint reads the current date on every paint and centres three text
' lines, taking the month text from GetMonthName. Panel2_Resize forces a full repaint so the
' centred text follows the new size. Property setters write straight into child controls, except
' AccentColor, which only takes effect on the next paint.
Imports System.ComponentModel
Namespace CalendarControls
Friend Class CalendarWidget

    ''' <summary>
    '''     外框的颜色
    ''' </summary>
    Dim _BorderColor As Color = Color.FromArgb(80, 200, 200)
    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    ''' <summary>
    ''' Holds the image given to Icon, which also becomes Panel3's background image.
    ''' </summary>
    Dim _icon As Object
    <Category("BSProperty"), Description("图标.")>
    Public Property Icon As Image
        Set(value As Image)
            _icon = value
            Me.Panel3.BackgroundImage = Me._icon
        End Set
        Get
            Return _icon
        End Get
    End Property

    ''' <summary>
    ''' The setter does not invalidate anything, so a new colour appears only when Panel1 is next
    ''' painted.
    ''' </summary>
    <Category("BSProperty"), Description("文本说明.")>
    Public Property AccentColor As Color
        Get
            Return Me._BorderColor
        End Get
        Set(ByVal value As Color)
            Me._BorderColor = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes Label1's text directly, so no copy of the title is kept in this class.
    ''' </summary>
    <Category("BSProperty"), Description("文本说明.")>
    Public Property Title As String
        Get
            Return Me.Label1.Text
        End Get
        Set(value As String)
            Me.Label1.Text = value
        End Set
    End Property

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Panel1.Paint
        '画渐变边框

        Dim paintGraphics As Graphics
        Dim borderPen As Pen
        Dim bounds As Rectangle
        Dim fillBrush As Drawing2D.LinearGradientBrush
        Dim canvas As Graphics
        paintGraphics = e.Graphics
        borderPen = New Pen(_BorderColor, 1)
        ' Width and height are reduced by one so the outline's right and bottom edges stay inside
        ' the panel: a 100x50 panel gives a rectangle from 0,0 to 99,49.
        bounds = New Rectangle(0, 0, Me.Panel1.Width - 1, Me.Panel1.Height - 1)
        ' Both gradient ends are _BorderColor, so the fill comes out as one flat colour.
        fillBrush = New Drawing2D.LinearGradientBrush(bounds, Me._BorderColor, Me._BorderColor, Drawing2D.LinearGradientMode.BackwardDiagonal)
        canvas = paintGraphics

        ' Clearing first leaves the light grey under the last column and row, which the 99x49 fill
        ' does not cover and the outline then paints over.
        canvas.Clear(Color.FromArgb(250, 250, 250))
        canvas.CompositingMode = Drawing2D.CompositingMode.SourceOver
        canvas.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        canvas.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        canvas.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
        canvas.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        canvas.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        canvas.FillRectangle(fillBrush, bounds)
        canvas.DrawRectangle(borderPen, bounds)
        canvas = Nothing
        fillBrush.Dispose()
        borderPen.Dispose()
    End Sub

    Private Sub Panel2_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Panel2.Paint
        '月份
        Try
            ' The font family name comes from the resource strings. Each of the three blocks has
            ' its own Try so a failure in one still lets the others draw.
            Using monthFont As New Font(Localization.ResourceStrings.agff(3402), 18, FontStyle.Bold), monthFormat As StringFormat = New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                Dim monthSize As SizeF = e.Graphics.MeasureString(GetMonthName(), monthFont)
                ' Centred on Panel2's width and fixed 5 px from the top.
                Dim monthX As Single = Me.Panel2.Width / 2.0F - monthSize.Width / 2.0F
                Dim monthY As Single = 5
                Dim monthRect As RectangleF = New RectangleF(monthX, monthY, monthSize.Width, monthSize.Height)
                Using monthBrush As New SolidBrush(Color.Black)
                    e.Graphics.DrawString(GetMonthName(), monthFont, monthBrush, monthRect, monthFormat)
                End Using
            End Using
        Catch ex As Exception
        End Try

        '日期
        Try
            Using dayFont As New Font(Localization.ResourceStrings.agff(3402), 40, FontStyle.Bold), dayFormat As StringFormat = New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                Dim daySize As SizeF = e.Graphics.MeasureString(Now.Day.ToString(), dayFont)
                ' Centred horizontally on the whole control's width (Me.Width), not Panel2's.
                ' Vertically centred: a 200 px high Panel2 with a 60 px tall day gives y = 70.
                Dim dayX As Single = Me.Width / 2.0F - daySize.Width / 2.0F
                Dim dayY As Single = Me.Panel2.Height / 2.0F - daySize.Height / 2.0F
                Dim dayRect As RectangleF = New RectangleF(dayX, dayY, daySize.Width, daySize.Height)
                Using dayBrush As New SolidBrush(Color.Black)
                    e.Graphics.DrawString(Now.Day.ToString(), dayFont, dayBrush, dayRect, dayFormat)
                End Using
            End Using
        Catch ex As Exception
        End Try

        '星期
        Try
            Using weekFont As New Font(Localization.ResourceStrings.agff(3402), 15, FontStyle.Bold), weekFormat As StringFormat = New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                ' DayOfWeek.ToString gives the English enum name, such as "Monday".
                Dim weekSize As SizeF = e.Graphics.MeasureString(Now.DayOfWeek.ToString(), weekFont)
                Dim weekX As Single = Me.Width / 2.0F - weekSize.Width / 2.0F
                ' Sits 10 px above Panel2's bottom: a height of 200 and a 24 px tall line give y =
                ' 166.
                Dim weekY As Single = Me.Panel2.Height - weekSize.Height - 10.0F
                Dim weekRect As RectangleF = New RectangleF(weekX, weekY, weekSize.Width, weekSize.Height)
                Using weekBrush As New SolidBrush(Color.Black)
                    e.Graphics.DrawString(Now.DayOfWeek.ToString(), weekFont, weekBrush, weekRect, weekFormat)
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Maps the current month, 1 to 12, to its Chinese name. It reads Now on each call and is
    ''' called twice per paint.
    ''' </summary>
    Private Function GetMonthName() As String
            Dim res As String
            Dim dt As DateTime = Now
            Dim monthNumber As Long = dt.Month

            Select Case monthNumber
                Case 1 : res = “一月”
                Case 2 : res = “二月”
                Case 3 : res = “三月”
                Case 4 : res = “四月”
                Case 5 : res = “五月”
                Case 6 : res = “六月”
                Case 7 : res = “七月”
                Case 8 : res = “八月”
                Case 9 : res = “九月”
                Case 10 : res = “十月”
                Case 11 : res = “十一月”
                Case 12 : res = “十二月”
                Case Else : res = “一月”
            End Select

            Return res
        End Function


    Private Sub Panel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.Resize
        ' Refresh repaints the whole control at once, so the text positions are recomputed from
        ' the new size.
        Me.Refresh()
    End Sub

End Class
End Namespace
