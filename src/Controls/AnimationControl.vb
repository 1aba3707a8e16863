' Draws a looping loading animation with five page renderers. Start runs a 10 ms timer; each tick
' advances the tick count and forces a repaint. Paint passes that count, the renderer's index and
' the control size to every renderer, and restarts once their shared frame count reaches 4.
Namespace Controls
Friend Class AnimationControl
    Dim globalTicks_L As Single = 0F
    Private Ptarray() As PageRendering.PageRenderer


    Sub New()
        ' 设计器支持所必需的
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub
    ''' <summary>
    ''' 初始化任务
    ''' </summary>
    Private Sub AnimationControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' An upper bound of 4 gives five renderers, indices 0 through 4.
        ReDim Ptarray(4)
        For i As Integer = 0 To Ptarray.Length - 1
            Ptarray(i) = New PageRendering.PageRenderer(i)
        Next
    End Sub

    Private Sub AnimationControl_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        For i As Integer = 0 To Ptarray.Length - 1
            Ptarray(i).DrawFrame(e, globalTicks_L, i, Width, Height)
        Next
        ' FrameCount is read on the type, not per instance, so one shared count decides when the
        ' ticks and every renderer reset.
        If PageRendering.PageRenderer.FrameCount >= 4 Then
            globalTicks_L = 0F
            For j = 0 To Ptarray.Length - 1
                Ptarray(j).Reset()
            Next
        End If
    End Sub

    Private Sub AnimationControl_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Refresh()
    End Sub

    ''' <summary>
    ''' 开始加载动画
    ''' </summary>
    ''' <remarks>加载资料时的工作</remarks>
    Public Sub Start()
        Me.AnimationTimer.Enabled = True
        Me.AnimationTimer.Interval = 10
    End Sub
    ''' <summary>
    ''' 停止加载
    ''' </summary>
    ''' <remarks>加载完资料时的工作</remarks>
    Public Sub [Stop]()
        Me.AnimationTimer.Enabled = False
    End Sub

    Private Sub AnimationTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles AnimationTimer.Tick
        ' This adds 10 per tick, matching Start's interval, so after 3 ticks Paint draws with 30.
        globalTicks_L += 10.0F
        Refresh()
    End Sub
End Class
End Namespace
