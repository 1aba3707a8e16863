' Gives a form a custom title strip (Panel1) with its own painting, dragging and close button. A
' left-button press on the strip hands the mouse to Windows as if the native caption were pressed,
' so the OS moves the window. Two Paint handlers draw matching diagonal gradients: one on the form
' body below the strip, one on the strip itself, which also draws the form's caption text.
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Namespace App.Ui
Partial Class TitleBarForm

    ''' <summary>
    ''' Drops this process's mouse capture so Windows can take the mouse for the move loop that
    ''' SendMessage starts.
    ''' </summary>
    <DllImport("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    <DllImport("user32.dll")> _
    Public Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function


    Private Sub 主可拖动窗体类_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown
        ' Dragging starts only on the left button and only when not maximized, so a maximized
        ' window is never pulled away from its docked size.
        If e.Button = System.Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then Drag()

    End Sub
    Private Sub Drag()
        ReleaseCapture()
        ' &HA1 is WM_NCLBUTTONDOWN and 2 is HTCAPTION, so Windows behaves as if the caption bar
        ' were pressed and runs its own drag loop.
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    Private Sub Form1_Paint1(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Dim g As Graphics
        g = e.Graphics
        Dim objBrush As Drawing2D.LinearGradientBrush
        ' The body area starts below the strip and is one pixel smaller on each axis so the border
        ' stays inside. A 300x200 form with a 30-pixel strip gives x 0, y 30, size 299x169.
        Dim rect As New Rectangle(0, Panel1.Height, Me.Width - 1, Me.Height - Panel1.Height - 1)
        Dim stPen As New Pen(Color.FromArgb(96, 155, 173), 1)
        objBrush = New Drawing2D.LinearGradientBrush(rect, Color.FromArgb(166, 197, 227), Color.FromArgb(245, 251, 251), LinearGradientMode.BackwardDiagonal)
        ' The clear runs before the fill so the strip area outside the rectangle is painted flat
        ' light grey.
        g.Clear(Color.FromArgb(250, 250, 250))
        g.CompositingMode = CompositingMode.SourceOver
        g.CompositingQuality = CompositingQuality.HighQuality
        g.InterpolationMode = InterpolationMode.HighQualityBicubic
        g.PixelOffsetMode = PixelOffsetMode.HighSpeed
        g.SmoothingMode = SmoothingMode.HighQuality
        g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        g.FillRectangle(objBrush, rect)
        g.DrawRectangle(stPen, rect)
        ' Pen and brush are created on every paint, so each is disposed here to free its GDI
        ' handle.
        objBrush.Dispose()
        stPen.Dispose()
    End Sub

    Private Sub Form2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Dim g As Graphics
        g = e.Graphics
        Dim stPen As New Pen(Color.FromArgb(96, 155, 173), 1)
        ' The height is not reduced by one, so the bottom border line lands just past the strip
        ' and is clipped. This leaves the strip's lower edge free of a border line.
        Dim rect As New Rectangle(0, 0, Panel1.Width - 1, Panel1.Height)
        Dim objBrush As Drawing2D.LinearGradientBrush
        objBrush = New Drawing2D.LinearGradientBrush(rect, Color.FromArgb(166, 197, 227), Color.FromArgb(245, 251, 251), LinearGradientMode.BackwardDiagonal)
        g.Clear(Color.FromArgb(250, 250, 250))
        g.CompositingMode = CompositingMode.SourceOver
        g.CompositingQuality = CompositingQuality.HighQuality
        g.InterpolationMode = InterpolationMode.HighQualityBicubic
        g.PixelOffsetMode = PixelOffsetMode.HighSpeed
        g.SmoothingMode = SmoothingMode.HighQuality
        g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        g.FillRectangle(objBrush, rect)
        g.DrawRectangle(stPen, rect)
        Dim sb As New SolidBrush(Color.Black)
        Dim p As New PointF(5, 8)
        With e.Graphics
            .CompositingMode = CompositingMode.SourceOver
            .CompositingQuality = CompositingQuality.HighQuality
            .InterpolationMode = InterpolationMode.HighQualityBicubic
            .PixelOffsetMode = PixelOffsetMode.HighSpeed
            .SmoothingMode = SmoothingMode.HighQuality
            .TextRenderingHint = TextRenderingHint.ClearTypeGridFit
            ' The caption is drawn after the gradient so it sits on top, at a fixed offset of
            ' (5,8) in the form's font.
            .DrawString(Me.Text, Me.Font, sb, p)
        End With
        objBrush.Dispose()
        stPen.Dispose()
        sb.Dispose()
    End Sub

    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub

    Private Sub TitleBarForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Movable = False
    End Sub
End Class
End Namespace
