' Draws a splitter bar as a gradient strip with a short centred row of small embossed dots and an
' outline, laid out by the side the bar is docked to. Each appearance property stores its value
' and invalidates the control, so the next paint uses it. The constructor sets the defaults and
' the cursor, and hooks dock, system-colour and resize events that update the cursor, reset the
' colours or repaint. All drawing happens in OnPaintBackground; any other Dock value gets only the
' base background and the outline.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Splitters
<Description("3D Splitter"), ToolboxBitmap(GetType(Splitter)), ToolboxItem(True)> _
Partial Friend Class ThreeDSplitter
    Inherits Splitter

    <Description("Splitter için açık renk"), Browsable(True), DefaultValue(GetType(Color), "ProfessionalColors.SeparatorLight"), Category("MT Kontrol")> _
    Public Property LightColor() As Color
        Get
            Return m_AcikRenk
        End Get
        Set(ByVal Value As Color)
            m_AcikRenk = Value
            Me.Invalidate()
        End Set
    End Property

    Private m_AcikRenk As Color



    <Browsable(True), Category("MT Kontrol"), Description("Splitter için koyu renk"), DefaultValue(GetType(Color), "ProfessionalColors.SeparatorDark")> _
    Public Property DarkColor() As Color
        Get
            Return m_KoyuRenk
        End Get
        Set(ByVal Value As Color)
            m_KoyuRenk = Value
            Me.Invalidate()
        End Set
    End Property

    Private m_KoyuRenk As Color



    <Browsable(True), DefaultValue(GetType(Color), "ProfessionalColors.SeparatorDark"), Description("Splitter dış çizgi rengi"), Category("MT Kontrol")> _
    Public Property OutlineColor() As Color
        Get
            Return m_DisRenk
        End Get
        Set(ByVal Value As Color)
            m_DisRenk = Value
            Me.Invalidate()
        End Set
    End Property

    Private m_DisRenk As Color



    ''' <summary>
    ''' Zero or a negative count draws no dots, because the paint loops then run from 0 to a value
    ''' below 0.
    ''' </summary>
    <Browsable(True), DefaultValue(5), Category("MT Kontrol"), Description("Splitter içerisindeki nokta sayısı")> _
    Public Property DotCount() As Integer
        Get
            Return m_PointSayisi
        End Get
        Set(ByVal Value As Integer)
            m_PointSayisi = Value
            Me.Invalidate()
        End Set
    End Property

    Private m_PointSayisi As Integer



    ''' <summary>
    ''' The constructor sets 90, so the gradient runs from LightColor at the top to DarkColor at the
    ''' bottom.
    ''' </summary>
    <Browsable(True), Description("Splitter boyama açısı"), Category("MT Kontrol")> _
    Public Property GradientAngle() As Single
        Get
            Return m_Aci
        End Get
        Set(ByVal Value As Single)
            m_Aci = Value
            Me.Invalidate()
        End Set
    End Property

    Private m_Aci As Single

    'yapici metod'
    Sub New()
        InitializeControl(Me)
        m_AcikRenk = ProfessionalColors.SeparatorLight
        m_KoyuRenk = ProfessionalColors.SeparatorDark
        m_DisRenk = Color.Transparent
        m_PointSayisi = 5
        m_Aci = 90
        ' The default 4 by 100 size is a thin vertical strip.
        Me.Size = New Size(4, 100)
        ' Sets the cursor for the current Dock value, since DockChanged only fires on later
        ' changes.
        Fu_mtResizeMoveOcnl()
        AddHandler Me.DockChanged, AddressOf Fu_mtDockDegisti
        ' Any custom light or dark colour is overwritten whenever the system colours change.
        AddHandler Me.SystemColorsChanged, AddressOf Yenile
        AddHandler Me.Resize, AddressOf Fu_mtOlaylariGerceklestir
    End Sub

    Private Sub Fu_mtResizeMoveOcnl()
        If Me.Dock = DockStyle.Left OrElse Me.Dock = DockStyle.Right Then
            Me.Cursor = Cursors.SizeWE
        ElseIf Me.Dock = DockStyle.Bottom OrElse Me.Dock = DockStyle.Top Then
            Me.Cursor = Cursors.SizeNS
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim Doldur As Rectangle
        Dim Firca1 As Brush, Firca2 As Brush
        Dim Genislik As Integer, Uzunluk As Integer, BoslukArasiy As Integer, Adim As Integer
        Dim BoslukArasi As Integer, Yukseklik As Integer, UzunlukYatay As Integer, AdimYatay As Integer

        MyBase.OnPaintBackground(e)
        Doldur = Me.ClientRectangle

        '---Graphics Ciziliyor---'

        If Doldur.Width <= 0 OrElse Doldur.Height <= 0 Then Exit Sub

        Firca2 = New SolidBrush(DarkColor)
        Firca1 = New SolidBrush(LightColor)

        If Me.Dock = DockStyle.Left OrElse Me.Dock = DockStyle.Right Then
            Using Firca3 As Brush = New LinearGradientBrush(Doldur, LightColor, DarkColor, GradientAngle)
                e.Graphics.FillRectangle(Firca3, Doldur)
            End Using
            Adim = 5
            Uzunluk = 2
            ' With Height 100, DotCount 5 and step 5, (100-25)/2 = 37.5 and CInt rounds half to
            ' even, giving 38. Dots then start at y = 38, 43, 48, 53 and 58, at x = Width/2.
            BoslukArasiy = CInt((Doldur.Height - DotCount * Adim) / 2)
            Genislik = CInt(Me.Width / 2)
            For i As Integer = 0 To DotCount - 1
                e.Graphics.FillRectangle(Firca2, Genislik, BoslukArasiy, Uzunluk, Uzunluk)
                e.Graphics.FillRectangle(Firca1, Genislik, BoslukArasiy + 1, Uzunluk, Uzunluk)
                ' The GrayText square is drawn last, one pixel above the dark one, so it lies on
                ' top and gives the raised look.
                e.Graphics.FillRectangle(SystemBrushes.GrayText, Genislik, BoslukArasiy - 1, Uzunluk, Uzunluk)
                BoslukArasiy += Adim
            Next
        ElseIf Me.Dock = DockStyle.Bottom OrElse Me.Dock = DockStyle.Top Then
            Using Firca4 As Brush = New LinearGradientBrush(Doldur, LightColor, DarkColor, GradientAngle)
                e.Graphics.FillRectangle(Firca4, Doldur)
            End Using
            AdimYatay = 4
            UzunlukYatay = 2
            ' With Width 200 and DotCount 5, (200-20)/2 = 90, so dots sit at x = 90, 94 and so on.
            ' With Height 4, CInt(1.5) rounds to even and gives row 2.
            BoslukArasi = CInt((Doldur.Width - DotCount * AdimYatay) / 2)
            Yukseklik = CInt((Doldur.Height - 1) / 2)
            For j As Integer = 0 To DotCount - 1
                e.Graphics.FillRectangle(Firca2, BoslukArasi, Yukseklik, UzunlukYatay, UzunlukYatay)
                e.Graphics.FillRectangle(Firca1, BoslukArasi + 1, Yukseklik + 1, UzunlukYatay, UzunlukYatay)
                e.Graphics.FillRectangle(SystemBrushes.GrayText, BoslukArasi + 1, Yukseklik, UzunlukYatay, UzunlukYatay)
                BoslukArasi += AdimYatay
            Next
        End If

        ' The outline is drawn after the dots and sized Width-1 by Height-1 so its right and
        ' bottom edges stay inside the client area. With the Transparent default it is invisible.
        Using Kalem As New Pen(OutlineColor)
            e.Graphics.DrawRectangle(Kalem, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
        End Using

        ' Releases the two solid brushes made for this paint.
        If (TypeOf Firca2 Is System.IDisposable) Then
            Firca2.Dispose()
        End If
        If (TypeOf Firca1 Is System.IDisposable) Then
            Firca1.Dispose()
        End If


    End Sub

    Private Sub Fu_mtDockDegisti()
        Fu_mtResizeMoveOcnl()
    End Sub
    ''' <summary>
    ''' Goes through the properties rather than the fields, so each assignment also invalidates the
    ''' control.
    ''' </summary>
    Private Sub Yenile()
        DarkColor = ProfessionalColors.SeparatorDark
        LightColor = ProfessionalColors.SeparatorLight
    End Sub
    ''' <summary>
    ''' Repaints on resize because the dot positions are centred on the current size.
    ''' </summary>
    Private Sub Fu_mtOlaylariGerceklestir(ByVal sndr As Object, ByVal e As EventArgs)
        Me.Invalidate()
    End Sub
End Class
End Namespace
