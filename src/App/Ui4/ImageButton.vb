' A user control that changes its background image with the mouse: the leave image when the cursor
' exits, the enter image when it enters, and the down image while pressed. On release it returns
' to the enter image only if the cursor is still over the control. Each property setter stores its
' value in a field and calls Refresh to repaint. MouseDown saves the control's screen origin in
' myPoint, and IsCursorInControl reads it on MouseUp, so that check relies on a preceding
' MouseDown.
Namespace App.Ui4
Friend Class ImageButton
    Private _imgStyle1 As Object ' Set the Properties  （静态背景）
    Private _imgStyle2 As Object '（动态背景）
    Private _imgStyle3 As Object '（点击事件）

    Private _textStyle As Object = ""  '（文字信息）
    Dim _textColor As Color = Color.White
    Private _textDisX As Integer = 255
    Private myPoint As Point


    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    ''' <summary>
    ''' 鼠标离开时的背景图片（静态背景）
    ''' </summary>
    Public Property LeaveImage As Image
        Get
            Return _imgStyle1
        End Get
        Set(value As Image)
            _imgStyle1 = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 鼠标进入时的背景图片（动态背景）
    ''' </summary>
    Public Property EnterImage As Image
        Get
            Return _imgStyle2
        End Get
        Set(value As Image)
            _imgStyle2 = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 鼠标按下时的背景图片（点击事件）
    ''' </summary>
    Public Property DownImage As Image
        Get
            Return _imgStyle3
        End Get
        Set(value As Image)
            _imgStyle3 = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 用户控件的内容文本（如果有）
    ''' </summary>
    Public Property Caption As String
        Get
            Return _textStyle
        End Get
        Set(value As String)
            _textStyle = value
            Refresh()
        End Set
    End Property

    Public Property TintColor As Color
        Get
            Return _textColor
        End Get
        Set(value As Color)
            _textColor = value
            Refresh()
        End Set
    End Property

    Public Property Opacity As Integer
        Get
            Return _textDisX
        End Get
        Set(value As Integer)
            _textDisX = value
            Refresh()
        End Set

    End Property

    Private Sub ImageButton_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        ' If DownImage is Nothing, this clears the background until another mouse event sets it.
        BackgroundImage = DownImage ' 控件背景样式

        ' Cursor.Position is in screen coordinates and e.X is relative to the control, so the
        ' difference is the control's left edge on screen; a cursor at 300 with e.X of 20 gives
        ' 280.
        myPoint.X = Cursor.Position.X - e.X  ' 获取当前UserControl在屏幕上的X坐标
        myPoint.Y = Cursor.Position.Y - e.Y
    End Sub

    Private Sub ImageButton_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        BackgroundImage = EnterImage ' 控件背景样式
    End Sub

    Private Sub ImageButton_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        BackgroundImage = LeaveImage ' 控件背景样式
    End Sub

    Private Sub ImageButton_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        Dim state As Boolean
        state = IsCursorInControl() '判断鼠标是否在控件的区域范围内

        If state Then
            BackgroundImage = EnterImage ' 控件背景样式
        Else
            ' When the button is released outside the control, the background is left as it is
            ' here.
            Exit Sub
        End If

    End Sub

    Private Function IsCursorInControl() As Boolean '判断鼠标是否在控件的区域范围内
        Dim CursorPoint As Point
        Dim isX As Boolean
        Dim isY As Boolean

        CursorPoint = Cursor.Position
        ' Both bounds are inclusive, so with an origin of 280 and a Width of 100, any screen X
        ' from 280 to 380 passes.
        isX = CursorPoint.X - myPoint.X >= 0 And CursorPoint.X - myPoint.X <= Me.Width

        If isX Then
            ' Y is tested only after X passes, with the same inclusive range measured against
            ' Height.
            isY = CursorPoint.Y - myPoint.Y >= 0 And CursorPoint.Y - myPoint.Y <= Height

            If isY Then
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If
    End Function

    Private Sub ImageButton_Load(sender As Object, e As EventArgs) Handles Me.Load
        '控件加载完毕之后，需要设置的属性，或者需要立即执行的代码

    End Sub

End Class
End Namespace
