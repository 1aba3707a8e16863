' Renders a label image for one data record from a layout file and sends it to the printer. Each
' constructor stores its record and sets tdd, which picks the matching render overload. Load then
' creates the barcode encoder, HuihuaTu reads the layout elements into MyPages, and
' PrintPageDomyBarcode draws them onto a bitmap shown in PictureBox1. A mouse click on
' CrystalButton1 prints that bitmap through Print_BarCode and closes the form, while Escape closes
' it without printing. MyPages and BarCodeObj0 are shared state, so HuihuaTu must run before
' either render overload.
Imports BarcodeLib
Namespace BarcodePrinting
Partial Class BarcodePrintForm
    Dim mBoolExit
    ''' <summary>
    ''' Chooses the render overload in Load. Only the StartupState constructor sets it to 1, so the
    ''' AppState constructor leaves it at the Long default of 0 and Load takes the AppState path.
    ''' </summary>
    Dim tdd As Long
    Dim StartupData As Object
    Dim AppData As Object
    ''' <summary>
    ''' Layout reader held as Object and cast to MDImportData at each use; it is created with the
    ''' form, before InitializeComponent runs.
    ''' </summary>
    Dim ExcelFileSytem As Object = New SideSingleTemplate.MDImportData
    ''' <summary>
    ''' Filled by HuihuaTu and read by both render overloads. WindowSize gives the bitmap and
    ''' picture box size, and Controls holds elements from index 1 up, with index 0 left unused.
    ''' </summary>
    Dim MyPages As AppCore.Settings2.LayoutInfo
    ''' <summary>
    ''' Created in Load before any render call; both render overloads cast it back to
    ''' BarcodeLib.Barcode to encode with it.
    ''' </summary>
    Dim BarCodeObj0 As Object '二维码或者条形码对象

    ''' <summary>
    ''' A tag for a goods record: the label is filled from its StartupState fields.
    ''' </summary>
    Public Sub New(ByVal data As Startup.StartupState)
        tdd = 1
        StartupData = data
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' A tag for a stock row, as the stock query passes it.
    ''' </summary>
    Public Sub New(ByVal data As dd.AppState)
        ' tdd is not set here, so it stays 0 and Load renders through the AppState overload.
        AppData = data
        InitializeComponent()
    End Sub

    Private Sub BarcodePrintForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.HiddenBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' Lets the form receive Escape in its KeyDown handler even when a child control has focus.
        Me.KeyPreview = True
        BarCodeObj0 = New BarcodeLib.Barcode()
        ' The layout must be loaded before rendering, since each render overload reads MyPages and
        ' shows a message instead of drawing when it holds no elements.
        Call HuihuaTu()
        If tdd = 1 Then
            Call PrintPageDomyBarcode(CType(StartupData, Startup.StartupState))
        Else
            Call PrintPageDomyBarcode(CType(AppData, dd.AppState))
        End If
    End Sub
    '按ESC 键自动常见退出
    Private Sub BarcodePrintForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim cancelopen As Boolean
        cancelopen = (e.KeyCode = Keys.Escape)
        If cancelopen = True Then
            Me.Close()
        End If
    End Sub
    Private Sub MdImportData_SelectResize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Resize
        ' Centers the picture box in Panel7 whenever its size changes, as it does when HuihuaTu
        ' applies the layout size. For a 400-wide panel and a 300-wide box, Left becomes
        ' (400-300)/2 = 50. The division yields a Double that is implicitly rounded on assignment,
        ' so 50.5 becomes 50.
        Me.PictureBox1.Left = (Me.Panel7.Width - Me.PictureBox1.Width) / 2
        Me.PictureBox1.Top = (Me.Panel7.Height - Me.PictureBox1.Height) / 2
    End Sub
    Private Sub CrystalButton1_Click_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        ' Any exception raised while printing is shown in a dialog instead of propagating, and the
        ' form closes whether printing succeeded or not.
        Try
            Call GenerateBarcodeImage()
        Catch ex As System.Exception
            Dim myms As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(37478), Localization.ResourceStrings.agff(4188))
            myms.ShowDialog()
            myms.Dispose()
        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' 打印机设置
    ''' </summary>
    Private Sub GenerateBarcodeImage()
        ' Targets the printer named in the application settings. Print raises PrintPage, and the
        ' handler below never sets HasMorePages, so one page is printed.
        Me.Print_BarCode.PrinterSettings.DefaultPageSettings.PrinterSettings.PrinterName = AppCore.Settings2.Values.PrinterName
        Me.Print_BarCode.Print()
    End Sub
    Private Sub Print_BarCode_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Print_BarCode.PrintPage
        ' Copies the bitmap rendered by PrintPageDomyBarcode to the page's top-left corner, scaled
        ' to the picture box's current width and height.
        e.Graphics.DrawImage(Me.PictureBox1.Image, 0, 0, Me.PictureBox1.Width, Me.PictureBox1.Height)
    End Sub
    Private Sub HuihuaTu()
        Dim mycancel As Boolean
        Dim ExcelZS As Long
        ' Resetting Controls to a single unused slot first means that if the file check below
        ' fails, UBound is 0 and the render step shows its message instead of drawing elements.
        ReDim MyPages.Controls(0)
        ' Returns early when the layout file under the startup folder is reported empty, leaving
        ' MyPages.WindowSize and PictureBox1's size unchanged.
        mycancel = AppCore.Settings2.IsFileNonEmpty(Application.StartupPath & Localization.ResourceStrings.agff(37492))
        If mycancel = False Then
            Return
        End If
        '得到信息
        CType(ExcelFileSytem, SideSingleTemplate.MDImportData).IntLoad()
        CType(ExcelFileSytem, SideSingleTemplate.MDImportData).InPutData(Application.StartupPath & Localization.ResourceStrings.agff(37492))
        MyPages.WindowSize = CType(ExcelFileSytem, SideSingleTemplate.MDImportData).GetSize()
        ExcelZS = CType(ExcelFileSytem, SideSingleTemplate.MDImportData).GetZongShu()
        ' Sizes Controls to the element count plus one. A count of 3 gives indices 0 to 3, and the
        ' loop below uses 1 to 3.
        ReDim MyPages.Controls(CInt(ExcelZS))
        For ProName As Long = 1 To ExcelZS
            ' Each element's fields are passed to GetOneData with its one-based index, in file
            ' order. Later elements are drawn over earlier ones when rendering.
            Call CType(ExcelFileSytem, SideSingleTemplate.MDImportData).GetOneData(MyPages.Controls(ProName).Location, MyPages.Controls(ProName).Size, MyPages.Controls(ProName).Font, MyPages.Controls(ProName).Caption, MyPages.Controls(ProName).Hint, MyPages.Controls(ProName).Label, MyPages.Controls(ProName).IsVisible, MyPages.Controls(ProName).MinLocation, MyPages.Controls(ProName).MaxLocation, MyPages.Controls(ProName).Icon, ProName)
        Next
        ' Matching the picture box to the layout size triggers the Resize handler that centers it.
        Me.PictureBox1.Size = MyPages.WindowSize
    End Sub
    Private Sub PrintPageDomyBarcode(ByVal m As Startup.StartupState)
        Dim ZongSL As Long
        Dim blZongSL As Boolean
        Dim TextBarCode As BarcodeLib.TYPE
        Dim mysText As System.Drawing.StringFormat
        Dim mysMybrush As System.Drawing.SolidBrush
        Dim mysBitmap As System.Drawing.Bitmap
        Dim mysMyGraphics As System.Drawing.Graphics
        Dim LeiXingD As String
        Dim DrowH As System.Drawing.Pen
        Dim InputRect As System.Drawing.Rectangle
        Dim mtextSJ As String
        Dim blSelectColor As Boolean
        Dim ddds As String
        Dim blSelectColors As Boolean
        Dim TextRect As System.Drawing.Rectangle
        Dim lntUxing As Boolean
        Dim myms As Dialogs.TitleDragForm
        '-------------------------------------------------
        ZongSL = UBound(MyPages.Controls, 1)
        ' A layout with no elements, as HuihuaTu leaves it when the file check fails, shows a
        ' message and leaves PictureBox1 without a new image.
        blZongSL = ZongSL > 0
        If blZongSL = False Then
            myms = New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(37602), Localization.ResourceStrings.agff(4188))
            myms.ShowDialog()
            Return
        End If
        mysText = New System.Drawing.StringFormat()
        mysMybrush = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        mysText.Alignment = System.Drawing.StringAlignment.Near
        ' Text is left-aligned and vertically centered within each element's rectangle, for both
        ' fixed and record-derived text.
        mysText.LineAlignment = System.Drawing.StringAlignment.Center
        mysBitmap = New System.Drawing.Bitmap(MyPages.WindowSize.Width, MyPages.WindowSize.Height)
        mysMyGraphics = System.Drawing.Graphics.FromImage(mysBitmap)
        ' The bitmap is cleared to white first, so areas that no element covers print as white
        ' rather than transparent.
        mysMyGraphics.FillRectangle(System.Drawing.Brushes.White, New System.Drawing.Rectangle(0, 0, MyPages.WindowSize.Width, MyPages.WindowSize.Height))
        '条形码
        TextBarCode = BarcodeLib.TYPE.CODE128
        ' With IncludeLabel set, the encoder adds the encoded text as a label on each barcode
        ' image it returns.
        CType(BarCodeObj0, BarcodeLib.Barcode).IncludeLabel = True
        For lv As Long = 1 To ZongSL
            ' The element's Caption selects how it is drawn, compared against resource strings; a
            ' caption matching none of them draws nothing.
            LeiXingD = MyPages.Controls(lv).Caption
            If LeiXingD = Localization.ResourceStrings.agff(37546) Then
                DrowH = New System.Drawing.Pen(System.Drawing.Color.Black)
                ' A line runs from MinLocation to MaxLocation, and the element's Location and Size
                ' are not used for it.
                mysMyGraphics.DrawLine(DrowH, MyPages.Controls(lv).MinLocation, MyPages.Controls(lv).MaxLocation)
                DrowH.Dispose()
            ElseIf LeiXingD = Localization.ResourceStrings.agff(37554) Then
                '写入文字
                InputRect = New System.Drawing.Rectangle(MyPages.Controls(lv).Location, MyPages.Controls(lv).Size)
                ' Fixed text uses the element's own Label, independent of the record.
                mysMyGraphics.DrawString(MyPages.Controls(lv).Label, MyPages.Controls(lv).Font, mysMybrush, InputRect, mysText)
            ElseIf LeiXingD = Localization.ResourceStrings.agff(37566) Then
                ' Hint names the record field that supplies the barcode value. An unknown Hint
                ' yields an empty string, and the barcode is skipped.
                mtextSJ = CreateMyBody(m, MyPages.Controls(lv).Hint)
                blSelectColor = mtextSJ <> ""
                If blSelectColor = True Then
                    ' The trimmed value is encoded as Code 128, black on white, at the element's
                    ' width and height, and the image is drawn at the element's Location.
                    mysMyGraphics.DrawImage(CType(BarCodeObj0, BarcodeLib.Barcode).Encode(TextBarCode, mtextSJ.Trim(), System.Drawing.Color.Black, System.Drawing.Color.White, MyPages.Controls(lv).Size.Width, MyPages.Controls(lv).Size.Height), MyPages.Controls(lv).Location)
                End If
            ElseIf LeiXingD = Localization.ResourceStrings.agff(37578) Then
            ElseIf LeiXingD = Localization.ResourceStrings.agff(37590) Then
                '动态数据
                ddds = CreateMyBody(m, MyPages.Controls(lv).Hint)
                ' Record-derived text is drawn in the element's rectangle and font, and skipped
                ' when the field lookup returns an empty string.
                blSelectColors = ddds <> ""
                If blSelectColors = True Then
                    TextRect = New System.Drawing.Rectangle(MyPages.Controls(lv).Location, MyPages.Controls(lv).Size)
                    mysMyGraphics.DrawString(ddds, MyPages.Controls(lv).Font, mysMybrush, TextRect, mysText)
                End If
            ElseIf LeiXingD = Localization.ResourceStrings.agff(15306) Then
                ' Image elements draw their Icon stretched to the element's rectangle; an element
                ' without an icon is skipped.
                lntUxing = MyPages.Controls(lv).Icon IsNot Nothing
                If lntUxing = True Then
                    mysMyGraphics.DrawImage(MyPages.Controls(lv).Icon, New System.Drawing.Rectangle(MyPages.Controls(lv).Location, MyPages.Controls(lv).Size))
                End If
            End If
        Next
        ' The graphics, brush and format are released here, but not the bitmap, because the
        ' picture box keeps showing it and printing draws from it.
        mysMyGraphics.Dispose()
        mysMybrush.Dispose()
        mysText.Dispose()
        Me.PictureBox1.Image = mysBitmap
    End Sub
    ''' <summary>
    ''' Maps a layout Hint key to one StartupState field and returns its text. Keys are resource
    ''' strings tested in order, and the first match wins. The AppState overload uses the same keys
    ''' in the same order, so one layout file serves both record types.
    ''' </summary>
    Private Function CreateMyBody(ByVal m As Startup.StartupState, ByVal c As String) As String
        Dim ReStr As String
        If c = Localization.ResourceStrings.agff(28274) Then
            ReStr = m.Subtitle.ToString()
        ElseIf c = Localization.ResourceStrings.agff(37624) Then
            ReStr = m.Title.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28262) Then
            ReStr = m.Summary.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28240) Then
            ReStr = m.Prefix.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28232) Then
            ReStr = m.Separator.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28224) Then
            ReStr = m.Header.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28216) Then
            ReStr = m.Caption.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28208) Then
            ReStr = m.Tooltip.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28200) Then
            ReStr = m.Hint.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28118) Then
            ReStr = m.Height.ToString()
        Else
            ' Any other key gives an empty string, which the render step treats as nothing to
            ' draw.
            ReStr = ""
        End If
        Return ReStr
    End Function
    ''' <summary>
    ''' Same drawing steps as the StartupState overload; only the record type differs, so its own
    ''' CreateMyBody overload supplies field values. Keep the element handling of the two overloads
    ''' in step.
    ''' </summary>
    Private Sub PrintPageDomyBarcode(ByVal m As dd.AppState)
        Dim ZongSL As Long
        Dim blZongSL As Boolean
        Dim TextBarCode As BarcodeLib.TYPE
        Dim mysText As System.Drawing.StringFormat
        Dim mysMybrush As System.Drawing.SolidBrush
        Dim mysBitmap As System.Drawing.Bitmap
        Dim mysMyGraphics As System.Drawing.Graphics
        Dim LeiXingD As String
        Dim DrowH As System.Drawing.Pen
        Dim InputRect As System.Drawing.Rectangle
        Dim mtextSJ As String
        Dim blSelectColor As Boolean
        Dim ddds As String
        Dim blSelectColors As Boolean
        Dim TextRect As System.Drawing.Rectangle
        Dim lntUxing As Boolean
        Dim myms As Dialogs.TitleDragForm
        '-------------------------------------------------
        ZongSL = UBound(MyPages.Controls, 1)
        blZongSL = ZongSL > 0
        If blZongSL = False Then
            myms = New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(37602), Localization.ResourceStrings.agff(4188))
            myms.ShowDialog()
            Return
        End If
        mysText = New System.Drawing.StringFormat()
        mysMybrush = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        mysText.Alignment = System.Drawing.StringAlignment.Near
        mysText.LineAlignment = System.Drawing.StringAlignment.Center
        mysBitmap = New System.Drawing.Bitmap(MyPages.WindowSize.Width, MyPages.WindowSize.Height)
        mysMyGraphics = System.Drawing.Graphics.FromImage(mysBitmap)
        mysMyGraphics.FillRectangle(System.Drawing.Brushes.White, New System.Drawing.Rectangle(0, 0, MyPages.WindowSize.Width, MyPages.WindowSize.Height))
        '条形码
        TextBarCode = BarcodeLib.TYPE.CODE128
        CType(BarCodeObj0, BarcodeLib.Barcode).IncludeLabel = True
        For lv As Long = 1 To ZongSL
            LeiXingD = MyPages.Controls(lv).Caption
            If LeiXingD = Localization.ResourceStrings.agff(37546) Then
                DrowH = New System.Drawing.Pen(System.Drawing.Color.Black)
                mysMyGraphics.DrawLine(DrowH, MyPages.Controls(lv).MinLocation, MyPages.Controls(lv).MaxLocation)
                DrowH.Dispose()
            ElseIf LeiXingD = Localization.ResourceStrings.agff(37554) Then
                '写入文字
                InputRect = New System.Drawing.Rectangle(MyPages.Controls(lv).Location, MyPages.Controls(lv).Size)
                mysMyGraphics.DrawString(MyPages.Controls(lv).Label, MyPages.Controls(lv).Font, mysMybrush, InputRect, mysText)
            ElseIf LeiXingD = Localization.ResourceStrings.agff(37566) Then
                ' Resolves through the AppState overload of CreateMyBody, so an unmatched Hint
                ' skips the barcode here as well.
                mtextSJ = CreateMyBody(m, MyPages.Controls(lv).Hint)
                blSelectColor = mtextSJ <> ""
                If blSelectColor = True Then
                    mysMyGraphics.DrawImage(CType(BarCodeObj0, BarcodeLib.Barcode).Encode(TextBarCode, mtextSJ.Trim(), System.Drawing.Color.Black, System.Drawing.Color.White, MyPages.Controls(lv).Size.Width, MyPages.Controls(lv).Size.Height), MyPages.Controls(lv).Location)
                End If
            ElseIf LeiXingD = Localization.ResourceStrings.agff(37578) Then
            ElseIf LeiXingD = Localization.ResourceStrings.agff(37590) Then
                '动态数据
                ddds = CreateMyBody(m, MyPages.Controls(lv).Hint)
                blSelectColors = ddds <> ""
                If blSelectColors = True Then
                    TextRect = New System.Drawing.Rectangle(MyPages.Controls(lv).Location, MyPages.Controls(lv).Size)
                    mysMyGraphics.DrawString(ddds, MyPages.Controls(lv).Font, mysMybrush, TextRect, mysText)
                End If
            ElseIf LeiXingD = Localization.ResourceStrings.agff(15306) Then
                lntUxing = MyPages.Controls(lv).Icon IsNot Nothing
                If lntUxing = True Then
                    mysMyGraphics.DrawImage(MyPages.Controls(lv).Icon, New System.Drawing.Rectangle(MyPages.Controls(lv).Location, MyPages.Controls(lv).Size))
                End If
            End If
        Next
        mysMyGraphics.Dispose()
        mysMybrush.Dispose()
        mysText.Dispose()
        ' Replaces any image the picture box showed, and PrintPage later draws from this image.
        Me.PictureBox1.Image = mysBitmap
    End Sub
    ''' <summary>
    ''' Resolves the same Hint keys as the StartupState overload, each mapped to an AppState field,
    ''' and returns ToString of the chosen field.
    ''' </summary>
    Private Function CreateMyBody(ByVal m As dd.AppState, ByVal c As String) As String
        Dim ReStr As String
        If c = Localization.ResourceStrings.agff(28274) Then
            ReStr = m.nzh.ToString()
        ElseIf c = Localization.ResourceStrings.agff(37624) Then
            ReStr = m.nzl.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28262) Then
            ReStr = m.nzi.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28240) Then
            ReStr = m.nzm.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28232) Then
            ReStr = m.nzo.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28224) Then
            ReStr = m.nzp.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28216) Then
            ReStr = m.nzt.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28208) Then
            ReStr = m.nzq.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28200) Then
            ReStr = m.nzr.ToString()
        ElseIf c = Localization.ResourceStrings.agff(28118) Then
            ReStr = m.nzx.ToString()
        Else
            ' Unmatched keys give an empty string, so the caller skips that element.
            ReStr = ""
        End If
        Return ReStr
    End Function
End Class
End Namespace
