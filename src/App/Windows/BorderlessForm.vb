' Keeps a borderless, taskbar-less layered window 5 pixels larger than an owner form on every side
' and paints a nine-patch image into it through UpdateLayeredWindow. The constructor copies the
' owner's placement, icon and title, then subscribes to its LocationChanged, SizeChanged and
' VisibleChanged events so that the handlers mirror position, size and visibility.
' CaptureBackground renders a bitmap sized from the owner and pushes it to the screen at this
' window's current bounds, so it must run after the size is set. The owner is held as Object and
' cast to Form or Control on each use.
Imports System.Runtime.InteropServices
Imports App.Interop

Namespace App.Windows
Partial Friend Class BorderlessForm
    ''' <summary>
    ''' Owner form from the constructor; every handler reads its bounds and state from here.
    ''' </summary>
    Dim sender1 As Object

    Public Sub New(sender As Skin.SkinnedForm)
        Me.sender1 = sender
        InitializeComponent()
        Me.TopMost = sender.TopMost
        sender.BringToFront()
        Me.ShowInTaskbar = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        ' The -5 and +10 offsets give a 5-pixel margin: an owner at (100, 200) sized 300 by 400
        ' gives this window (95, 195) sized 310 by 410.
        Me.Location = New Point(sender.Location.X - 5, sender.Location.Y - 5)
        Me.Icon = sender.Icon
        Me.ShowIcon = sender.ShowIcon
        Me.Width = sender.Width + 10
        Me.Height = sender.Height + 10
        Me.Text = sender.Text

        AddHandler sender.LocationChanged, AddressOf SenderLocationChanged
        AddHandler sender.SizeChanged, AddressOf SetFormSize
        AddHandler sender.VisibleChanged, AddressOf SetVisibleProperty
        ' CreateParams has already made the handle layered, so UpdateLayeredWindow works here
        ' before SetLayeredStyle rewrites the extended style.
        CaptureBackground()
        SetLayeredStyle()
    End Sub

    Private Sub ApplyOwnerSettings()
        Me.TopMost = DirectCast(sender1, Form).TopMost
        DirectCast(sender1, Control).BringToFront()
        Me.ShowInTaskbar = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New Point(DirectCast(sender1, Form).Location.X - 5, DirectCast(sender1, Form).Location.Y - 5)
        Me.Icon = DirectCast(sender1, Form).Icon
        Me.ShowIcon = DirectCast(sender1, Form).ShowIcon
        Me.Width = DirectCast(sender1, Control).Width + 10
        Me.Height = DirectCast(sender1, Control).Height + 10
        Me.Text = DirectCast(sender1, Form).Text

        AddHandler DirectCast(sender1, Control).LocationChanged, AddressOf SenderLocationChanged
        AddHandler DirectCast(sender1, Control).SizeChanged, AddressOf SetFormSize
        AddHandler DirectCast(sender1, Control).VisibleChanged, AddressOf SetVisibleProperty
        CaptureBackground()
        SetLayeredStyle()
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams

            ' 0x80000 is WS_EX_LAYERED, set at window creation so the handle accepts
            ' UpdateLayeredWindow.
            cp.ExStyle = cp.ExStyle Or &H80000
            Return cp
        End Get
    End Property

    Private Sub SetFormStyles()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or
     ControlStyles.ResizeRedraw Or ControlStyles.DoubleBuffer, True)
        UpdateStyles()
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    End Sub

    Private Sub SenderLocationChanged(sender As Object, ByVal e As EventArgs)
        Location = New System.Drawing.Point(DirectCast(sender1, Control).Left - 5, DirectCast(sender1, Control).Top - 5)
    End Sub

    Private Sub SetFormSize(ByVal sender As Object, ByVal e As EventArgs)
        Width = DirectCast(sender1, Control).Width + 10
        Height = DirectCast(sender1, Control).Height + 10
        ' Only size changes re-render, because the bitmap and nine-patch layout depend on the
        ' owner's size, not its position.
        CaptureBackground()
    End Sub

    Private Sub SetVisibleProperty(ByVal sender As Object, ByVal e As EventArgs)
        Visible = DirectCast(sender1, Control).Visible
    End Sub

    Private Sub SetLayeredStyle()
        ' -20 is GWL_EXSTYLE; the style is replaced outright with 0x80020, WS_EX_LAYERED plus
        ' WS_EX_TRANSPARENT, so mouse input passes through to windows beneath.
        Dim exStyle As Integer = NativeMethods.GetWindowLong(Me.Handle, -20)
        Dim result As Integer = NativeMethods.SetWindowLong(Me.Handle, -20, &H80020)
    End Sub

    Public Sub CaptureBackground()
        Dim bit As Bitmap
        Dim Rect As Rectangle
        Dim g As Graphics
        Dim OldBits As IntPtr
        Dim ScreenDC As IntPtr
        Dim NewBits As IntPtr
        Dim NewBitsDC As IntPtr
        Dim invalidFormat As Boolean
        Dim bitSize As NativeMethods.WindowSize
        Dim blend As NativeMethods.NativeOptions
        Dim sourcePoint As NativeMethods.WindowPoint

        bit = New Bitmap(DirectCast(sender1, Control).Width + 10, DirectCast(sender1, Control).Height + 10)
        Rect = New Rectangle(20, 20, 20, 20)
        g = Graphics.FromImage(bit)
        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality
        ' Draws the image resource as a nine-patch over the client area; FromLTRB receives Rect's
        ' fields as left, top, right and bottom.
        App.Drawing.ImageLayout2.DrawNinePatch(g, AppResources.ImageResources.GetImage090(), Me.ClientRectangle, Rectangle.FromLTRB(Rect.X, Rect.Y, Rect.Width, Rect.Height), 1, 1)
        g.Dispose()

        ' Figure out if the arguments are valid
        invalidFormat = Not System.Drawing.Image.IsCanonicalPixelFormat(bit.PixelFormat) Or Not System.Drawing.Image.IsAlphaPixelFormat(bit.PixelFormat)
        ' Without a canonical alpha format, per-pixel transparency is lost, so the bitmap is
        ' released and an exception is raised before any native handles are taken.
        If invalidFormat Then
            bit.Dispose()
            Throw New ApplicationException("图象格式必须包含Alpha通道")
        End If
        OldBits = IntPtr.Zero
        ScreenDC = NativeMethods.GetDC(IntPtr.Zero)
        NewBits = IntPtr.Zero
        NewBitsDC = NativeMethods.CreateCompatibleDC(ScreenDC)
        ' The Finally restores the original bitmap into the memory DC before deleting the GDI
        ' bitmap, then releases both DCs and the managed bitmap.
        Try
            Dim topLeft As New NativeMethods.WindowPoint(Me.Left, Me.Top)
            bitSize = New NativeMethods.WindowSize(Me.Width, Me.Height)
            blend = New NativeMethods.NativeOptions()
            sourcePoint = New NativeMethods.WindowPoint(0, 0)
            ' GetHbitmap creates a separate GDI bitmap that this method must delete.
            NewBits = bit.GetHbitmap(Color.FromArgb(0))
            OldBits = NativeMethods.SelectObject(NewBitsDC, NewBits)
            blend.BlendOp = 0
            blend.SourceConstantAlpha = Byte.Parse("0")
            blend.AlphaFormat = 1
            blend.BlendFlags = 0
            ' AlphaFormat 1 is AC_SRC_ALPHA and flag 2 is ULW_ALPHA, so the blend uses the
            ' bitmap's per-pixel alpha, drawn at this window's Left and Top.
            NativeMethods.UpdateLayeredWindow(Me.Handle, ScreenDC, topLeft, bitSize, NewBitsDC, sourcePoint, 0, blend, 2)

        Finally

            If NewBits <> IntPtr.Zero Then
                NativeMethods.SelectObject(NewBitsDC, OldBits)
                NativeMethods.DeleteObject(NewBits)
            End If

            NativeMethods.ReleaseDC(IntPtr.Zero, ScreenDC)
            NativeMethods.DeleteDC(NewBitsDC)
            bit.Dispose()
        End Try
    End Sub

    Private Sub BorderlessForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Friend Class WindowStyleHelper
        ''' <summary>
        ''' ORs WS_EX_LAYERED and 0x20000 into the existing extended style of the given object,
        ''' which must be a Control or the cast throws.
        ''' </summary>
        Public Shared Sub MakeLayeredNoActivate(ByVal hWnd As Object)
            Dim style As Integer = NativeMethods.GetWindowLong(CType(New HandleRef(hWnd, DirectCast(hWnd, Control).Handle), IntPtr), -20)
            NativeMethods.SetWindowLong(CType(New HandleRef(hWnd, DirectCast(hWnd, Control).Handle), IntPtr), -20, style Or &H80000 Or &H20000)
        End Sub
    End Class

End Class
End Namespace
