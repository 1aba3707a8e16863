' Shows a yes/no confirmation window. The constructor puts the question in Label1 and the caption
' in the form text, which Panel1 paints itself as a title strip. Dragging Panel1 moves the window
' by handing the move to Windows through two user32 calls. CommandLink1 closes with OK and
' CommandLink2 with No, and the closing handler turns every other way of closing into No, so
' callers only ever see OK or No.
Namespace App.Dialogs2
Friend Class ConfirmDialog
    '移动
    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    ''' <summary>
    ''' MoveForm uses this to post a raw window message to the form's own handle, bypassing
    ''' WinForms.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hwnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32

    ''' <summary>
    ''' Every caller passes the question and the caption that Panel1 draws.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal title As String)
        InitializeComponent()
        Label1.Text = message
        ' The title is not shown by a standard caption bar here; Panel1_Paint reads Me.Text and
        ' draws it on each repaint.
        Me.Text = title
    End Sub

    Private Sub ConfirmDialog_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing by the window box, Alt+F4 or any code path that set no result arrives here as
        ' Cancel or None and is rewritten to No. OK set by CommandLink1 survives.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then
            Me.DialogResult = System.Windows.Forms.DialogResult.No
        End If
    End Sub

    Private Sub Panel1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown
        ' Only the left button starts a drag, and a maximized window is never dragged.
        If e.Button = System.Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            MoveForm()
        End If
    End Sub

    Private Sub MoveForm()
        ' The mouse-down left the panel holding mouse capture; releasing it first lets Windows
        ' take over the mouse for the move.
        ReleaseCapture()
        ' Sends the Win32 non-client left-button-down message with the caption hit-test code, so
        ' Windows runs its normal title-bar drag loop as if the user had grabbed a real caption.
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    Private Sub CommandLink1_Click(sender As System.Object, e As System.EventArgs)
        CommandLink1.Focus()
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint
        Dim g As Graphics = e.Graphics
        Dim borderPen As New Pen(Color.FromArgb(96, 155, 173), 1)
        ' Width and height are reduced by one so the 1-pixel border fits inside. A 200x40 panel
        ' gives a 199x39 rectangle whose outline covers pixels 0 to 199 and 0 to 39.
        Dim rectangle = New Rectangle(0, 0, Panel2.Width - 1, Panel2.Height - 1)
        Dim backBrush = New Drawing2D.LinearGradientBrush(rectangle, Color.FromArgb(166, 197, 227), Color.FromArgb(245, 251, 251), Drawing2D.LinearGradientMode.BackwardDiagonal)
        With g
            ' Clearing first wipes whatever the panel held before the gradient is laid over it.
            .Clear(Color.FromArgb(250, 250, 250))
            .CompositingMode = Drawing2D.CompositingMode.SourceOver
            .CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
            .FillRectangle(backBrush, rectangle)
            .DrawRectangle(borderPen, rectangle)
        End With
        ' Pen and brush are created on every paint, so they are disposed here to avoid leaking GDI
        ' handles.
        backBrush.Dispose()
        borderPen.Dispose()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Dim g As Graphics = e.Graphics
        Dim borderPen As New Pen(Color.FromArgb(96, 155, 173), 1)
        ' Height is not reduced, so the bottom edge of the outline lands one pixel below the panel
        ' and is clipped. The strip shows a border on only three sides.
        Dim rectangle = New Rectangle(0, 0, Panel1.Width - 1, Panel1.Height)
        Dim backBrush = New Drawing2D.LinearGradientBrush(rectangle, Color.FromArgb(166, 197, 227), Color.FromArgb(245, 251, 251), Drawing2D.LinearGradientMode.BackwardDiagonal)
        With g
            .Clear(Color.FromArgb(250, 250, 250))
            .CompositingMode = Drawing2D.CompositingMode.SourceOver
            .CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
            .FillRectangle(backBrush, rectangle)
            .DrawRectangle(borderPen, rectangle)
        End With

        Dim backBrush2 = New SolidBrush(Color.Black)
        Dim p As New PointF(2, 8)
        With e.Graphics
            .CompositingMode = Drawing2D.CompositingMode.SourceOver
            .CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
            ' The caption is drawn in black at offset (2, 8) with the form's font. Text longer
            ' than the panel is clipped, not wrapped.
            .DrawString(Me.Text, Me.Font, backBrush2, p)
        End With
        backBrush2.Dispose()
        backBrush.Dispose()
        borderPen.Dispose()
    End Sub

    Private Sub CommandLink1_Click_1(sender As System.Object, e As System.EventArgs) Handles CommandLink1.Click
        ' The result is set before Close so the FormClosing handler sees OK and leaves it.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CommandLink2_Click(sender As System.Object, e As System.EventArgs) Handles CommandLink2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()
    End Sub
End Class
End Namespace
