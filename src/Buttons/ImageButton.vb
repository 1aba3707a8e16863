' An image-skinned button control that swaps its BackgroundImage among normal, hover, pressed and
' selected images as the mouse moves over it or over its Label1 and Panel2 children. The control
' and both children share one set of mouse handlers, and a click on any of the three raises the
' single Clicked event. OrigPos is captured on mouse down and read on mouse up to decide whether
' the cursor is still over the control. Caption text and colour are kept in fields and copied to
' Label1 during Paint, which is why their setters call Refresh.
Namespace Buttons
Friend Class ImageButton

    ''' <summary>
    ''' The sender passed on is whichever part was clicked (Label1, Panel2 or the control itself),
    ''' so handlers should not assume it is the ImageButton.
    ''' </summary>
    Friend Event Clicked As EventHandler


    Private OrigPos As Point   ' Holds the location when the mouse went down
    Private bg_Normal As Image   '背景一
    Private bg_Enter As Image  '背景二
    Private bg_Down As Image   '背景三
    Private bg_Disabled As Image '背景四
    Private bg_Selected As Image    '背景五
    ''' <summary>
    ''' When True, the hover, leave and mouse-up handlers show SelectedImage in place of the hover
    ''' or normal image.
    ''' </summary>
    Private bool_Selected As Boolean
    Private txtContext As String = ""
    Private pc_light As Color = Color.White
    Private radiusLight As Integer = 255
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub
#Region "鼠标事件"
    Private Sub PlayBtnUC_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Private Sub PlayBtnUC_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseDown, Label1.MouseDown, Panel2.MouseDown
        ' Mouse down
        Me.BackgroundImage = Me.PressedImage

        ' OrigPos is this control's top-left in screen coordinates, whichever part raised the
        ' event.
        OrigPos = Me.PointToScreen(Point.Empty)
    End Sub

    ''' <summary>
    ''' Selection overrides hover: a selected button keeps its SelectedImage while the cursor is
    ''' over it.
    ''' </summary>
    Private Sub PlayBtnUC_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MouseEnter, Label1.MouseEnter, Panel2.MouseEnter
        If (Not Me.bool_Selected) Then
            Me.BackgroundImage = Me.HoverImage

        Else
            Me.BackgroundImage = Me.SelectedImage

        End If

    End Sub

    Private Sub PlayBtnUC_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MouseLeave, Label1.MouseLeave, Panel2.MouseLeave
        If (Not Me.bool_Selected) Then
            Me.BackgroundImage = Me.NormalImage

        Else
            Me.BackgroundImage = Me.SelectedImage

        End If

    End Sub

    ''' <summary>
    ''' The image is restored only when the button is released over the control; if it is released
    ''' outside, this handler leaves the pressed image in place.
    ''' </summary>
    Private Sub PlayBtnUC_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseUp, Label1.MouseUp, Panel2.MouseUp
        If Me.IsCursorInside() Then
            If (Not Me.bool_Selected) Then
                Me.BackgroundImage = Me.HoverImage
            Else
                Me.BackgroundImage = Me.SelectedImage
            End If
        End If
    End Sub

    ''' <summary>
    ''' The bounds are inclusive, measured from the OrigPos of the last mouse down. With OrigPos
    ''' (100,50), Width 80 and Height 30, a cursor at (180,80) gives offsets 80 and 30, both within
    ''' range, so the result is True. At (181,80) the X offset is 81, which exceeds 80, so the
    ''' result is False.
    ''' </summary>
    Private Function IsCursorInside() As Boolean
        Dim pos As Point = Cursor.Position
        If (pos.X - OrigPos.X >= 0 And pos.X - OrigPos.X <= Me.Width) Then
            If (pos.Y - OrigPos.Y >= 0 And pos.Y - OrigPos.Y <= Me.Height) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Private Sub Label1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label1.MouseClick

        RaiseEvent Clicked(sender, e)

    End Sub

    Private Sub PlayBtnUC_click(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseClick

        RaiseEvent Clicked(sender, e)

    End Sub

    Private Sub Panel2_Click(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panel2.MouseClick

        RaiseEvent Clicked(sender, e)

    End Sub


#End Region
#Region "绘图"

    ''' <summary>
    ''' The caption is pushed into Label1 on every paint, so a changed CaptionText or CaptionColor
    ''' only appears after a repaint.
    ''' </summary>
    Private Sub PlayBtnUC_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint

        Label1.ForeColor = pc_light
        Label1.Text = txtContext
    End Sub

#End Region
#Region "属性"

    Public Property NormalImage() As Image
        Get
            Return Me.bg_Normal
        End Get
        Set(ByVal value As Image)
            Me.bg_Normal = value
            Refresh()
            ' The new image becomes the visible background at once, even when the button is
            ' currently selected.
            Me.BackgroundImage = Me.bg_Normal
        End Set
    End Property

    Public Property IsSelected() As Boolean
        Get
            Return Me.bool_Selected
        End Get
        Set(ByVal value As Boolean)
            ' The background is chosen before Refresh, so the repaint already shows the right
            ' image for the new state.
            Me.bool_Selected = value
            If (Not Me.bool_Selected) Then
                Me.BackgroundImage = Me.bg_Normal
            Else
                Me.BackgroundImage = Me.bg_Selected
            End If
            Refresh()
        End Set
    End Property

    Public Property HoverImage() As Image
        Get
            Return Me.bg_Enter
        End Get
        Set(ByVal value As Image)
            Me.bg_Enter = value
            ' The current background is not changed here; the new hover image appears on the next
            ' mouse enter or release.
            Refresh()
        End Set
    End Property

    Public Property SelectedImage() As Image
        Get
            Return Me.bg_Selected
        End Get
        Set(ByVal value As Image)
            Me.bg_Selected = value
            Refresh()
        End Set
    End Property

    Public Property PressedImage() As Image
        Get
            Return Me.bg_Down
        End Get
        Set(ByVal value As Image)
            Me.bg_Down = value
            Refresh()
        End Set
    End Property

    Public Property DisabledImage() As Image
        Get
            Return Me.bg_Disabled
        End Get
        Set(ByVal value As Image)
            Me.bg_Disabled = value
            Refresh()
            ' This image goes onto Panel2's background, not the control's own.
            Panel2.BackgroundImage = Me.bg_Disabled
        End Set
    End Property

    Public Property CaptionText() As String
        Get
            Return Me.txtContext
        End Get

        Set(ByVal value As String)
            Me.txtContext = value
            Refresh()
        End Set
    End Property

    Public Property CaptionColor() As Color
        Get
            Return Me.pc_light
        End Get
        Set(ByVal value As Color)
            Me.pc_light = value
            Refresh()
        End Set
    End Property

    Public Property Alpha() As Integer
        Get
            Return Me.radiusLight
        End Get
        Set(ByVal value As Integer)
            Me.radiusLight = value
            Refresh()
        End Set
    End Property

#End Region
End Class
End Namespace
