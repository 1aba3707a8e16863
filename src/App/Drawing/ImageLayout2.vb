' Draws frames cut from a horizontal strip of equal-width frames onto a GDI+ Graphics, and places
' a sized rectangle inside bounds according to ContentAlignment flags. A frame is either stretched
' whole or drawn as a nine-slice, where margin pieces keep their source size along one axis and
' the middle stretches. Frame indexes are 1-based: frame n starts at (n-1) times the image width
' divided by frameCount. Target and picture arrive as Object and are cast to Graphics and Image
' only in the three helpers at the end, so every draw goes through DrawImageRegion.
Namespace App.Drawing
Friend Class ImageLayout2
    ''' <summary>
    ''' Each mask ORs the three flags of one column or row, so a single And test against it matches
    ''' any value in that column or row.
    ''' </summary>
    Public Shared RightAlignment As ContentAlignment = ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight
    Public Shared TopAlignment As ContentAlignment = ContentAlignment.TopLeft Or ContentAlignment.TopCenter Or ContentAlignment.TopRight
    Public Shared BottomAlignment As ContentAlignment = ContentAlignment.BottomLeft Or ContentAlignment.BottomCenter Or ContentAlignment.BottomRight
    Public Shared CenterAlignment As ContentAlignment = ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter
    Public Shared MiddleAlignment As ContentAlignment = ContentAlignment.MiddleLeft Or ContentAlignment.MiddleCenter Or ContentAlignment.MiddleRight

    ''' <summary>
    ''' Chooses a layout by comparing bounds with one frame's size. Taller but not wider gives three
    ''' horizontal bands. Wider but not taller gives three vertical columns. Neither gives the whole
    ''' frame stretched. Both gives nine pieces. Rectangle.Right and Bottom are computed as X+Width
    ''' and Y+Height, so margins.Right and margins.Bottom are those sums and not the stored Width
    ''' and Height.
    ''' </summary>
    Public Shared Sub DrawNinePatch(ByVal target As Object, ByVal picture As Object, ByVal bounds As Rectangle, ByVal margins As Rectangle, ByVal frameIndex As Integer, ByVal frameCount As Integer)
        Dim src, dest As Rectangle
        Dim srcX, srcY, destX, destY As Integer
        If picture Is Nothing Then
            Return
        End If
        ' `/` is floating division and CInt rounds half to even. For example, with a 300-pixel
        ' image, 3 frames and frameIndex 2, this gives 1*300/3 = 100.
        srcX = CInt((frameIndex - 1) * ImageWidth(picture) / frameCount)
        srcY = 0
        destX = bounds.Left
        destY = bounds.Top
        ' Bands keep the margin heights and stretch across bounds.Width. Only the middle band
        ' stretches vertically.
        If bounds.Height > ImageHeight(picture) And bounds.Width <= ImageWidth(picture) / frameCount Then
            src = New Rectangle(srcX, srcY, CInt(ImageWidth(picture) / frameCount), margins.Top)
            dest = New Rectangle(destX, destY, bounds.Width, margins.Top)
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
            src = New Rectangle(srcX, srcY + margins.Top, CInt(ImageWidth(picture) / frameCount), ImageHeight(picture) - margins.Top - margins.Bottom)
            dest = New Rectangle(destX, destY + margins.Top, bounds.Width, bounds.Height - margins.Top - margins.Bottom)
            ' This trim runs only when both vertical margins are zero. In that case the middle
            ' slice would span the full frame height, so it loses one row.
            If margins.Top + margins.Bottom = 0 Then
                src.Height -= 1
            End If
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
            src = New Rectangle(srcX, srcY + ImageHeight(picture) - margins.Bottom, CInt(ImageWidth(picture) / frameCount), margins.Bottom)
            dest = New Rectangle(destX, destY + bounds.Height - margins.Bottom, bounds.Width, margins.Bottom)
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
        ElseIf bounds.Height <= ImageHeight(picture) And bounds.Width > ImageWidth(picture) / frameCount Then
            src = New Rectangle(srcX, srcY, margins.Left, ImageHeight(picture))
            dest = New Rectangle(destX, destY, margins.Left, bounds.Height)
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
            src = New Rectangle(srcX + margins.Left, srcY, CInt(ImageWidth(picture) / frameCount - margins.Left - margins.Right), ImageHeight(picture))
            dest = New Rectangle(destX + margins.Left, destY, bounds.Width - margins.Left - margins.Right, bounds.Height)
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
            src = New Rectangle(CInt(srcX + ImageWidth(picture) / frameCount - margins.Right), srcY, margins.Right, ImageHeight(picture))
            dest = New Rectangle(destX + bounds.Width - margins.Right, destY, margins.Right, bounds.Height)
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
        ElseIf bounds.Height <= ImageHeight(picture) And bounds.Width <= ImageWidth(picture) / frameCount Then
            ' This computes the same source X as srcX but drops the frame's last pixel row. The
            ' frame is then scaled into bounds, whether that means shrinking or staying at the
            ' same size.
            src = New Rectangle(CInt((frameIndex - 1) * ImageWidth(picture) / frameCount), 0, CInt(ImageWidth(picture) / frameCount), ImageHeight(picture) - 1)
            DrawImageRegion(target, picture, New Rectangle(destX, destY, bounds.Width, bounds.Height), src, GraphicsUnit.Pixel)
        ElseIf bounds.Height > ImageHeight(picture) And bounds.Width > ImageWidth(picture) / frameCount Then
            src = New Rectangle(srcX, srcY, margins.Left, margins.Top)
            dest = New Rectangle(destX, destY, margins.Left, margins.Top)
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
            src = New Rectangle(srcX, srcY + ImageHeight(picture) - margins.Bottom, margins.Left, margins.Bottom)
            dest = New Rectangle(destX, destY + bounds.Height - margins.Bottom, margins.Left, margins.Bottom)
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
            src = New Rectangle(srcX, srcY + margins.Top, margins.Left, ImageHeight(picture) - margins.Top - margins.Bottom)
            dest = New Rectangle(destX, destY + margins.Top, margins.Left, bounds.Height - margins.Top - margins.Bottom)
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
            src = New Rectangle(srcX + margins.Left, srcY, CInt(ImageWidth(picture) / frameCount - margins.Left - margins.Right), margins.Top)
            dest = New Rectangle(destX + margins.Left, destY, bounds.Width - margins.Left - margins.Right, margins.Top)
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
            src = New Rectangle(CInt(srcX + ImageWidth(picture) / frameCount - margins.Right), srcY, margins.Right, margins.Top)
            dest = New Rectangle(destX + bounds.Width - margins.Right, destY, margins.Right, margins.Top)
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
            src = New Rectangle(CInt(srcX + ImageWidth(picture) / frameCount - margins.Right), srcY + margins.Top, margins.Right, ImageHeight(picture) - margins.Top - margins.Bottom)
            dest = New Rectangle(destX + bounds.Width - margins.Right, destY + margins.Top, margins.Right, bounds.Height - margins.Top - margins.Bottom)
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
            src = New Rectangle(CInt(srcX + ImageWidth(picture) / frameCount - margins.Right), srcY + ImageHeight(picture) - margins.Bottom, margins.Right, margins.Bottom)
            dest = New Rectangle(destX + bounds.Width - margins.Right, destY + bounds.Height - margins.Bottom, margins.Right, margins.Bottom)
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
            src = New Rectangle(srcX + margins.Left, srcY + ImageHeight(picture) - margins.Bottom, CInt(ImageWidth(picture) / frameCount - margins.Left - margins.Right), margins.Bottom)
            dest = New Rectangle(destX + margins.Left, destY + bounds.Height - margins.Bottom, bounds.Width - margins.Left - margins.Right, margins.Bottom)
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
            src = New Rectangle(srcX + margins.Left, srcY + margins.Top, CInt(ImageWidth(picture) / frameCount - margins.Left - margins.Right), ImageHeight(picture) - margins.Top - margins.Bottom)
            dest = New Rectangle(destX + margins.Left, destY + margins.Top, bounds.Width - margins.Left - margins.Right, bounds.Height - margins.Top - margins.Bottom)
            DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
        End If
    End Sub

    ''' <summary>
    ''' Stretches one whole frame into bounds with no margins. srcX multiplies the already-rounded
    ''' frameWidth, so it can differ from DrawNinePatch. For example, with width 100 and 3 frames,
    ''' frame 3 starts at 2*33 = 66 here but at CInt(200/3) = 67 there.
    ''' </summary>
    Public Shared Sub DrawImageStrip(ByVal target As Object, ByVal picture As Object, ByVal bounds As Rectangle, ByVal frameIndex As Integer, ByVal frameCount As Integer)
        Dim frameWidth, frameHeight As Integer
        Dim src, dest As Rectangle
        Dim srcX, srcY, destX, destY As Integer
        If picture Is Nothing Then
            Return
        End If
        frameWidth = CInt(ImageWidth(picture) / frameCount)
        frameHeight = ImageHeight(picture)
        srcX = (frameIndex - 1) * frameWidth
        srcY = 0
        destX = bounds.Left
        destY = bounds.Top
        src = New Rectangle(srcX, srcY, frameWidth, frameHeight)
        dest = New Rectangle(destX, destY, bounds.Width, bounds.Height)
        DrawImageRegion(target, picture, dest, src, GraphicsUnit.Pixel)
    End Sub

    ''' <summary>
    ''' Rectangle is a structure passed ByVal, so the caller's bounds are untouched and an adjusted
    ''' copy is returned with its width set to size.Width. Left-aligned or unmatched flags leave X
    ''' as it is. If size is wider than bounds, the slack is negative and X moves left.
    ''' </summary>
    Public Shared Function AlignHorizontal(ByVal size As Size, ByVal bounds As Rectangle, ByVal alignment As ContentAlignment) As Rectangle
        If (alignment And RightAlignment) <> 0 Then
            bounds.X += bounds.Width - size.Width
        ElseIf (alignment And CenterAlignment) <> 0 Then
            ' This adds half the slack, rounded up before CInt. For example, bounds.X 10, width 50
            ' and size 21 give slack 29, so X becomes 10 + 30/2 = 25.
            bounds.X = CInt(bounds.X + (bounds.Width - size.Width + 1) / 2)
        End If
        bounds.Width = size.Width
        Return bounds
    End Function

    ''' <summary>
    ''' This mirrors AlignHorizontal on the Y axis and returns a copy whose height is set to
    ''' size.Height.
    ''' </summary>
    Public Shared Function AlignVertical(ByVal size As Size, ByVal bounds As Rectangle, ByVal alignment As ContentAlignment) As Rectangle
        If (alignment And BottomAlignment) <> 0 Then
            bounds.Y += bounds.Height - size.Height
        ElseIf (alignment And MiddleAlignment) <> 0 Then
            ' For example, Y 0, height 20 and size 10 give (10+1)/2 = 5.5, which CInt rounds half
            ' to even, so the result is 6.
            bounds.Y = CInt(bounds.Y + (bounds.Height - size.Height + 1) / 2)
        End If
        bounds.Height = size.Height
        Return bounds
    End Function

    ''' <summary>
    ''' DirectCast throws InvalidCastException for a non-Image. A Nothing picture fails on .Width,
    ''' which is why both draw methods return early on Nothing.
    ''' </summary>
    Friend Shared Function ImageWidth(ByVal picture As Object) As Integer
        Return DirectCast(picture, Image).Width
    End Function

    Friend Shared Function ImageHeight(ByVal picture As Object) As Integer
        Return DirectCast(picture, Image).Height
    End Function

    ''' <summary>
    ''' Graphics.DrawImage scales the src region of the image, measured in unit, to fill dest. This
    ''' is how every slice in this class gets stretched or copied.
    ''' </summary>
    Friend Shared Sub DrawImageRegion(ByVal target As Object, ByVal picture As Object, ByVal dest As Rectangle, ByVal src As Rectangle, ByVal unit As GraphicsUnit)
        DirectCast(target, Graphics).DrawImage(DirectCast(picture, Image), dest, src, unit)
    End Sub
End Class
End Namespace
