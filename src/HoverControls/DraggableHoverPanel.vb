' A user control that swaps its background among normal, hover, pressed and active images, and
' shows text in an inner label whose color follows the same state. Mouse events from both the
' control and Label1 go to shared handlers. MouseDown records a screen origin that MouseUp uses to
' check whether the cursor is still inside before restoring the hover look. Clicks on either raise
' Activated. Paint reapplies label color and text, so each property setter calls Refresh to make
' its change visible.
Namespace HoverControls
Partial Friend Class DraggableHoverPanel
    Inherits System.Windows.Forms.UserControl

    Private _normalImage As Object '正常状态的背景图
    Private _hoverImage As Object '鼠标扫过时的背景图
    Private _pressedImage As Object '按下时的背景图
    Private _disabledImage As Object
    ''' <summary>
    ''' When true, the control shows the disabled image and white label text in place of the normal
    ''' and hover looks.
    ''' </summary>
    Private _isActive As Boolean
    Private _labelText As String = ""
    Private _highlightColor As System.Drawing.Color = Color.White
    Private _opacity As Integer = 255

    Friend Event Activated As EventHandler

    ''' <summary>
    ''' Screen coordinates of the top-left corner of whichever control received the press, used
    ''' later for the release hit test.
    ''' </summary>
    Private _mouseOrigin As Point
    ''' <summary>
    ''' Set on enter and cleared on leave; Paint reads it to choose the label color.
    ''' </summary>
    Private _isHovering As Boolean = False

    Public Sub New()
        InitializeHandlers(Me)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' 获取或设置 正常时的背景图
    ''' </summary>
    Public Property NormalImage() As Image
        Get
            Return Me._normalImage
        End Get
        Set(ByVal value As Image)
            Me._normalImage = value
            Me.Refresh()
            ' Assigned whatever the IsActive state, so setting this while active shows the normal
            ' image until the next mouse event.
            Me.BackgroundImage = Me._normalImage
        End Set
    End Property

    Public Property IsActive() As Boolean
        Get
            Return Me._isActive
        End Get
        Set(ByVal value As Boolean)
            Me._isActive = value
            ' Switching state swaps the image at once rather than waiting for a mouse event.
            If Not Me._isActive Then
                Me.BackgroundImage = Me._normalImage
            Else
                Me.BackgroundImage = Me._disabledImage
            End If
            Me.Refresh()
        End Set
    End Property

    Public Property HoverImage() As Image
        Get
            Return Me._hoverImage
        End Get
        Set(ByVal value As Image)
            Me._hoverImage = value
            Me.Refresh()
        End Set
    End Property

    Public Property DisabledImage() As Image
        Get
            Return Me._disabledImage
        End Get
        Set(ByVal value As Image)
            Me._disabledImage = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' MouseDown时的背景图
    ''' </summary>
    Public Property PressedImage() As Image
        Get
            Return Me._pressedImage
        End Get
        Set(ByVal value As Image)
            Me._pressedImage = value
            Me.Refresh()
        End Set
    End Property

    Public Property LabelText() As String
        Get
            Return Me._labelText
        End Get
        Set(ByVal Value As String)
            Me._labelText = Value
            Me.Refresh()
        End Set
    End Property

    Public Property HighlightColor() As Color
        Get
            Return Me._highlightColor
        End Get
        Set(ByVal value As Color)
            Me._highlightColor = value
            Me.Refresh()
        End Set
    End Property

    '透明度(0~255)
    Public Property Opacity() As Integer
        Get
            Return Me._opacity
        End Get
        Set(ByVal value As Integer)
            Me._opacity = value
            Me.Refresh()
        End Set
    End Property

    Private Sub 控件_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Double buffering with user painting cuts flicker when the background image is swapped
        ' during mouse moves.
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
    End Sub

    Private Sub DraggableHoverPanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, Label1.MouseDown
        Me.BackgroundImage = Me.PressedImage
        ' Cursor position minus the event offset gives the sender's corner on screen, e.g. cursor
        ' (500,300) with e at (20,10) yields origin (480,290).
        _mouseOrigin.X = Cursor.Position.X - e.X
        _mouseOrigin.Y = Cursor.Position.Y - e.Y
    End Sub

    Private Sub Label_MouseEnter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, Label1.MouseEnter
        Me._isHovering = True
        If Not Me._isActive Then
            Me.BackgroundImage = Me.HoverImage
        Else
            Me.BackgroundImage = Me.DisabledImage
        End If
    End Sub

    Private Sub Label_MouseLeave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, Label1.MouseLeave
        Me._isHovering = False
        If Not Me._isActive Then
            Me.BackgroundImage = Me.NormalImage
            Me.Label1.ForeColor = Me._highlightColor
        Else
            Me.BackgroundImage = Me.DisabledImage
            Me.Label1.ForeColor = Color.White
        End If
    End Sub

    Private Sub DraggableHoverPanel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, Label1.MouseUp
        Dim ch As Boolean
        '不在范围，不改变背景
        ch = Label1_MouseOver()
        ' A release outside the bounds leaves the pressed image showing until the next enter or
        ' leave event.
        If ch = False Then
            Return
        End If

        If Not Me._isActive Then
            Me.BackgroundImage = Me.HoverImage
            Me.Label1.ForeColor = Me._highlightColor
        Else
            Me.BackgroundImage = Me.DisabledImage
            Me.Label1.ForeColor = Color.White
        End If
    End Sub

    Private Function Label1_MouseOver() As Boolean
        Dim isOver As Boolean
        Dim cursorPos As Point
        Dim inWidth As Boolean
        Dim inHeight As Boolean
        cursorPos = Cursor.Position
        ' Both ends are inclusive; with origin (480,290) and Width 100, a release at X 580 counts
        ' as inside but X 590 (offset 110) does not. The width is always the panel's, even when
        ' the press landed on Label1.
        inWidth = cursorPos.X - Me._mouseOrigin.X >= 0 And cursorPos.X - Me._mouseOrigin.X <= Me.Width
        If inWidth = True Then
            inHeight = cursorPos.Y - Me._mouseOrigin.Y >= 0 And cursorPos.Y - Me._mouseOrigin.Y <= Me.Height
            '宽度命中 并且高度也命中，在区域内
            If inHeight = True Then
                isOver = True
            Else
                isOver = False
            End If
        Else
            isOver = False
        End If

        Return isOver
    End Function

    Private Sub DraggableHoverPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim highlighted As Boolean
        ' Active or hovered gives white text; otherwise the HighlightColor is used, so this
        ' overrides colors set by the mouse handlers on each repaint.
        highlighted = Me._isActive Or Me._isHovering
        If Not highlighted Then
            Me.Label1.ForeColor = Me._highlightColor
        Else
            Me.Label1.ForeColor = Color.White
        End If

        ' The label text is only copied here, so a new LabelText appears through the Refresh its
        ' setter triggers.
        Me.Label1.Text = Me._labelText
    End Sub

    Private Sub Label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' The sender passed on is the label, not this control.
        RaiseEvent Activated(sender, e)
    End Sub

    Private Sub DraggableHoverPanel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ' Clicks on the control's own surface raise the same event with the control as sender.
        RaiseEvent Activated(sender, e)
    End Sub
End Class
End Namespace
