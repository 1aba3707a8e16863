' Draws a fixed bitmap resource at a horizontal offset computed from page_height, and stops
' drawing once that offset passes total_page. DrawFrame updates the offset fields npb, npc and npp
' and checks is_page1_print. Reset clears those fields, the flag and the shared FrameCount, which
' all instances add to.
Namespace PageRendering
Partial Class PageRenderer
    Dim npm As Single

    Dim npq As Single

    Dim npt As Single

    Dim npb_2 As Single

    Dim npk As Single

    Dim npb As Single

    Dim npc As Single

    Dim npp As Single

    Dim is_page1_print As Boolean

    Public Shared FrameCount As Long = 0

    ''' <summary>
    ''' cpr moves the lower bounds of both ranges in DrawFrame (150 * cpr) and sets the starting
    ''' offset npk; with cpr = 1, npk is -30.
    ''' </summary>
    Sub New(ByVal cpr As Single)

        RegisterInstance(Me)

        npm = 150
        npq = 100
        npt = 30
        npb_2 = 0
        npk = 0
        npb = 0
        npc = 0
        npp = 0
        is_page1_print = False

        npb_2 = cpr
        npk = -1.0F * npt * cpr
    End Sub

    Public Sub DrawFrame(ByRef e As PaintEventArgs, ByRef page_height As Single, ByVal cur_page As Long, ByVal total_page As Long, ByVal print_num As Long)

        Dim nxe, nxb As Boolean

        Dim img_width As Integer

        Dim unit As GraphicsUnit

        Dim mr, top As Single

        Dim dest, bund As Rectangle

        Dim npos As Boolean

        ' npc changes only while page_height lies in [150*cpr, 800 + 150*cpr]; outside that range
        ' it keeps its last value until Reset. With cpr = 1 and page_height = 500, npc = (500 -
        ' 150) / 1000 * 200 = 70.
        nxe = npb_2 * npm <= page_height And page_height <= npm * 4.0F + 200.0F + npb_2 * npm

        If nxe Then
            npc = (page_height - npb_2 * npm) / 1000.0F * npq * 2.0F
        End If

        ' The second band, [1700 + 150*cpr, 12200 + 150*cpr], sets npp the same way, measured from
        ' the band's lower edge.
        nxb = npm * 4.0F + 1100.0F + npb_2 * npm <= page_height And page_height <= npm * 4.0F + 11000.0F + npb_2 * npm + npm * 4.0F

        If nxb Then
            npp = (page_height - (npm * 4.0F + 1100.0F + npb_2 * npm)) / 1000.0F * npq * 2.0F
        End If

        ' npb is recomputed on every call; with cpr = 1 and page_height = 500, npb = -30 + 50 =
        ' 20, so the image lands at x = 90.
        npb = npk + npq * (page_height / 1000.0F)

        If Not is_page1_print Then
            Try
                Dim img_height As Integer = GetImageHeight(GetCurrentImage())
                img_width = GetImageWidth(GetCurrentImage())
                unit = GraphicsUnit.Pixel

                mr = npb + npc + npp
                top = 0

                ' The whole image is copied at its own size and only shifted horizontally; any
                ' drawing error is swallowed.
                dest = New Rectangle(CInt(RoundToPixel(mr)), CInt(RoundToPixel(top)), img_width, img_height)
                bund = New Rectangle(0, 0, img_width, img_height)

                DrawImageRegion(GetGraphics(e), GetCurrentImage(), dest, bund, unit)
            Catch ex As Exception
            End Try
        End If

        ' Once the offset exceeds total_page, drawing stops and FrameCount rises by one for this
        ' instance until Reset.
        npos = npb + npc + npp > total_page

        If npos Then
            If Not is_page1_print Then
                is_page1_print = True
                FrameCount = FrameCount + 1
            End If
        End If

    End Sub

    Public Sub Reset()

        npb = 0
        npc = 0
        npp = 0
        FrameCount = 0
        is_page1_print = False
    End Sub

    Friend Shared Function GetCurrentImage() As Object
        Return AppResources.ImageResources.GetImage065()
    End Function

    Friend Shared Function GetImageHeight(ByVal img As Object) As Integer
        Return DirectCast(img, Image).Height
    End Function

    Friend Shared Function GetImageWidth(ByVal img As Object) As Integer
        Return DirectCast(img, Image).Width
    End Function

    Friend Shared Function RoundToPixel(ByVal value As Double) As Double
        Return Math.Round(value)
    End Function

    Friend Shared Function GetGraphics(ByVal args As Object) As Object
        Return DirectCast(args, PaintEventArgs).Graphics
    End Function

    Friend Shared Sub DrawImageRegion(ByVal g As Object, ByVal img As Object, ByVal destRect As Rectangle, ByVal srcRect As Rectangle, ByVal unit As GraphicsUnit)
        DirectCast(g, Graphics).DrawImage(DirectCast(img, Image), destRect, srcRect, unit)
    End Sub

End Class
End Namespace
