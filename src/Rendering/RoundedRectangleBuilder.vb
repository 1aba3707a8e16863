' Builds a GDI+ outline of a rectangle with a chosen set of rounded corners, selected by 型. Each
' case traces the outline clockwise, adding a quarter-circle arc for each rounded corner and
' explicit lines for some square edges. GraphicsPath joins each piece to the next with a straight
' segment, and CloseFigure joins the last point back to the first, which together supply the
' remaining edges.
Namespace Rendering
Friend Class RoundedRectangleBuilder

    '''<summary>
    '''圆角矩形
    '''</summary>
    '''<param name="Rect">位置</param>
    '''<param name="Radius">数值越大越圆滑</param>
    '''<param name="型">0 矩形，1 四角圆角，2 左侧圆角，3 右侧圆角，4 顶部圆角，5 底部圆角，6 左下圆角，7 右下圆角
    '''</param>
    '''<param name="内缩">为 True 时右边和底边向内缩进 1 像素</param>
    '''<returns></returns>
    '''<remarks></remarks>
    Public Shared Function CreateRoundedRectanglePath(ByVal Rect As System.Drawing.Rectangle, ByVal Radius As Integer, ByVal 型 As Integer, ByVal 内缩 As Boolean) As System.Drawing.Drawing2D.GraphicsPath
        ' The caller owns the returned path and should dispose it, since GraphicsPath wraps a
        ' native GDI+ resource.
        Dim gr As System.Drawing.Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath
        ' Arc is subtracted from every right and bottom coordinate; e.g. X 0, Width 100, Radius 10
        ' with 内缩 True puts the top-right arc box at x 89 instead of 90, so the curve ends on
        ' column 99, the last pixel inside Rect.
        Dim Arc As Integer = CInt(IIf(内缩, 1, 0))

        With Rect
            Select Case 型
                Case 0
                    ' This case ignores Radius and 内缩, so the outline always covers the full Rect.
                    gr.AddRectangle(Rect)
                Case 1
                    ' Radius is used as the width and height of each arc's bounding box, so a
                    ' curve spans Radius pixels along both edges; angles are degrees measured
                    ' clockwise from the positive x axis.
                    gr.AddArc(.X, .Y, Radius, Radius, 180, 90)
                    gr.AddArc(.Right - Radius - Arc, .Y, Radius, Radius, 270, 90)
                    gr.AddArc(.Right - Radius - Arc, .Bottom - Radius - Arc, Radius, Radius, 0, 90)
                    gr.AddArc(.X, .Bottom - Radius - Arc, Radius, Radius, 90, 90)
                Case 2
                    gr.AddArc(.X, .Y, Radius, Radius, 180, 90)
                    ' The straight segment from the end of the top-left arc to this line's start
                    ' forms the top edge.
                    gr.AddLine(.Right - Arc, .Y, .Right - Arc, .Bottom - Arc)
                    gr.AddArc(.X, .Bottom - Radius - Arc, Radius, Radius, 90, 90)
                Case 3
                    gr.AddArc(.Right - Radius - Arc, .Y, Radius, Radius, 270, 90)
                    gr.AddArc(.Right - Radius - Arc, .Bottom - Radius - Arc, Radius, Radius, 0, 90)
                    ' The top edge is not added here; CloseFigure draws it from the top-left point
                    ' back to the first arc.
                    gr.AddLine(.X, .Bottom - Arc, .X, .Y)
                Case 4
                    gr.AddArc(.X, .Y, Radius, Radius, 180, 90)
                    gr.AddArc(.Right - Radius - Arc, .Y, Radius, Radius, 270, 90)
                    gr.AddLine(.Right - Arc, .Bottom - Arc, .X, .Bottom - Arc)
                Case 5
                    gr.AddArc(.Right - Radius - Arc, .Bottom - Radius - Arc, Radius, Radius, 0, 90)
                    gr.AddArc(.X, .Bottom - Radius - Arc, Radius, Radius, 90, 90)
                    gr.AddLine(.X, .Y, .Right - Arc, .Y)
                Case 6
                    gr.AddArc(.X, .Bottom - Radius - Arc, Radius, Radius, 90, 90)
                    gr.AddLine(.X, .Y, .Right - Arc, .Y)
                    gr.AddLine(.Right - Arc, .Y, .Right - Arc, .Bottom - Arc)
                Case 7
                    gr.AddArc(.Right - Radius - Arc, .Bottom - Radius - Arc, Radius, Radius, 0, 90)
                    gr.AddLine(.X, .Bottom - Arc, .X, .Y)
                    gr.AddLine(.X, .Y, .Right - Arc, .Y)
            End Select
        End With

        '-- Close Figure
        gr.CloseFigure()
        ' A 型 outside 0 to 7 matches no case, so the returned path has no figure.
        CreateRoundedRectanglePath = gr
    End Function

End Class
End Namespace
