' Shows a busy panel with a status label and a spinning ProgressIndicator. SetActive(True) starts
' the spinner and shows the panel at once. SetActive(False) only arms a 500 ms Timer1, whose tick
' later stops the spinner and hides the panel, so the panel lingers for half a second.
' UpdateLayout centres the panel on whatever object was passed to SetDataSource.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports ProgressControls
Namespace ProgressUI
Class ProgressPanel

    ''' <summary>
    ''' The title is only stored here; nothing in this class shows it on screen.
    ''' </summary>
    Private titleText As Object = ""
    Private Text1 As Object
    Private milliseconds As Long
    Private state1 As Object
    Private enabledb1 As Boolean

    Public Sub New()
        InitializeComponent()
        ProgressIndicator1.Stop()
    End Sub

#Region "属性"

    Public Overridable Function GetMessageTitle() As String
        Return titleText
    End Function

    Public Overridable Sub SetMessageTitle(ByVal value As String)
        titleText = value
    End Sub

    '消息内容
    Public Overridable Function GetStatusText() As String
        Return Text1
    End Function

    Public Overridable Sub SetStatusText(ByVal value As String)
        Text1 = value
        ' The label is updated straight away, unlike the title.
        Label2.Text = Text1
    End Sub

    Public Overridable Function GetTickCount() As Long
        Return milliseconds
    End Function

    Public Overridable Sub SetTickCount(ByVal value As Long)
        milliseconds = value
        '设一个显示时间
        If milliseconds = 1 Then
            ' Only a value of exactly 1 has an effect: it cancels a pending hide; any other value
            ' is just stored.
            Timer1.Enabled = False
        End If
    End Sub

    Public Overridable Function GetShowPercentage() As Boolean
        Return ProgressIndicator1.ShowPercentage
    End Function

    Public Overridable Sub SetShowPercentage(ByVal value As Boolean)
        ProgressIndicator1.ShowPercentage = value
    End Sub

    Public Overridable Function GetPercentage() As Single
        Return ProgressIndicator1.Percentage
    End Function

    Public Overridable Sub SetPercentage(ByVal value As Single)
        ProgressIndicator1.Percentage = Convert.ToSingle(value)
    End Sub

    Public Sub SetDataSource(ByVal state As Object)
        state1 = state
    End Sub

    Public Overridable Sub SetActive(ByVal value As Boolean)
        If value Then
            ProgressIndicator1.Start()
            Me.Visible = True
            ' Turning the timer off cancels a hide queued by an earlier SetActive(False), so an
            ' off-then-on call within 500 ms keeps the panel visible.
            Timer1.Enabled = False
        Else
            '设置了半秒的拉伸时间
            Timer1.Interval = 500
            Timer1.Enabled = True
        End If
    End Sub

#End Region

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' The timer is disabled first so each deactivation hides the panel only once.
        Timer1.Enabled = False
        Me.ProgressIndicator1.Stop()
        Me.Visible = False
    End Sub

    Public Sub UpdateLayout()
        Try
            ' state1 is late-bound, so any object with Width and Height works; a 800-wide host and
            ' 200-wide panel give Left = 300, and a null or unsuitable object leaves the position
            ' unchanged.
            Me.Left = (state1.Width - Me.Width) / 2
            Me.Top = (state1.Height - Me.Height) / 2
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ProgressPanel_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ProgressIndicator1.CircleColor = Color.FromArgb(255, 179, 47)
    End Sub

    Private Sub ProgressPanel_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = e.Graphics
        Dim borderPen As New Pen(Color.FromArgb(96, 155, 173), 1.0F)
        ' Width and height are reduced by 1 so the 1-pixel border's right and bottom edges stay
        ' inside the panel.
        Dim rect As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
        Dim backBrush As New LinearGradientBrush(rect, Color.FromArgb(166, 197, 227), Color.FromArgb(245, 251, 251), LinearGradientMode.BackwardDiagonal)
        With g
            .Clear(Color.FromArgb(250, 250, 250))
            .CompositingMode = CompositingMode.SourceOver
            .CompositingQuality = CompositingQuality.HighQuality
            .InterpolationMode = InterpolationMode.HighQualityBicubic
            .PixelOffsetMode = PixelOffsetMode.HighSpeed
            .SmoothingMode = SmoothingMode.HighQuality
            .TextRenderingHint = TextRenderingHint.ClearTypeGridFit
            .FillRectangle(backBrush, rect)
            .DrawRectangle(borderPen, rect)
        End With
        ' The brush and pen are created on every paint, so they are disposed here each time.
        backBrush.Dispose()
        borderPen.Dispose()
    End Sub

End Class
End Namespace
