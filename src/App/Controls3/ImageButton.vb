' Implements an image-swapping button made of this control plus a child Label1 and Panel2, with
' each mouse handler wired to all three so the whole surface acts as one button. Image setters
' store a value and refresh, and the mouse handlers choose which image becomes BackgroundImage:
' while IsActive is true PressedImage is kept, otherwise HoverImage, NormalImage or DisabledImage
' by mouse state. MouseDown records the control's screen corner, which MouseUp relies on through
' MoveInX.
Namespace App.Controls3
Friend Class ImageButton

    Private m_Image As Image
    Public Property HoverImage() As Image
        Get
            Return m_Image
        End Get
        Set(ByVal value As Image)
            Me.m_Image = value
            Me.Refresh()
            ' This replaces the background only while IsActive is false.
            If Not Me.m_ImageMove Then
                Me.BackgroundImage = Me.m_Image
            End If
        End Set
    End Property

    Private m_ImageMove As Boolean
    ''' <summary>
    ''' Setting true switches the background straight to PressedImage, and the enter, leave and
    ''' release handlers keep showing it; setting false returns to HoverImage.
    ''' </summary>
    Public Property IsActive() As Boolean
        Get
            Return m_ImageMove
        End Get
        Set(ByVal value As Boolean)
            Me.m_ImageMove = value
            If Not Me.m_ImageMove Then
                Me.BackgroundImage = Me.m_Image
            Else
                Me.BackgroundImage = Me.m_ImageMoveEnter
            End If
            Me.Refresh()
        End Set
    End Property
    Private m_ImageSelect As Image
    Public Property NormalImage() As Image
        Get
            Return m_ImageSelect
        End Get
        Set(ByVal value As Image)
            Me.m_ImageSelect = value
            Me.Refresh()
        End Set
    End Property
    Private m_ImageMoveEnter As Image
    Public Property PressedImage() As Image
        Get
            Return m_ImageMoveEnter
        End Get
        Set(ByVal value As Image)
            Me.m_ImageMoveEnter = value
            Me.Refresh()
        End Set
    End Property
    Private m_ImageMoveLeave As Image
    Public Property DisabledImage() As Image
        Get
            Return m_ImageMoveLeave
        End Get
        Set(ByVal value As Image)
            Me.m_ImageMoveLeave = value
            Me.Refresh()
        End Set
    End Property
    Private m_ImageSuperso As Image
    ''' <summary>
    ''' Applied to Panel2 at once, whatever IsActive or the mouse state is; no mouse handler changes
    ''' Panel2's image afterwards.
    ''' </summary>
    Public Property PanelImage() As Image
        Get
            Return m_ImageSuperso
        End Get
        Set(ByVal value As Image)
            Me.m_ImageSuperso = value
            Me.Refresh()
            Me.Panel2.BackgroundImage = Me.m_ImageSuperso
        End Set
    End Property
    Private m_Text As String = ""
    ''' <summary>
    ''' Stored only; the text reaches Label1 in the Paint handler, so the Refresh call is what makes
    ''' a new value visible, and TextColor follows the same path.
    ''' </summary>
    Public Property Caption() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            Me.m_Text = value
            Me.Refresh()
        End Set
    End Property
    Private m_ForeColor As Color = Color.White
    Public Property TextColor() As Color
        Get
            Return m_ForeColor
        End Get
        Set(ByVal value As Color)
            Me.m_ForeColor = value
            Me.Refresh()
        End Set
    End Property
    Private m_HOffset As Integer = 255
    Public Property Alpha() As Integer
        Get
            Return m_HOffset
        End Get
        Set(ByVal value As Integer)
            Me.m_HOffset = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Raised by a click on this control, Label1 or Panel2; sender is whichever of the three was
    ''' clicked, so handlers should not assume it is this control.
    ''' </summary>
    Friend Event Selected As EventHandler

    Sub New()
        InitializeComponent()
    End Sub

    Private Sub ctlXPHM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Double buffering with all painting in WM_PAINT reduces flicker when the background image
        ' is swapped on each mouse event.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Dim m_PointStart As Point    ' 鼠标按下时在控件中的位置

    Private Sub ctlXPHM_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, Label1.MouseDown, Panel2.MouseDown
        ' DisabledImage is shown while the button is held, even when IsActive is true; a later
        ' release, enter or leave replaces it.
        Me.BackgroundImage = Me.DisabledImage
        ' e is relative to the control that raised the event, so this stores this whole
        ' control's top-left corner in screen coordinates, whichever child was pressed.
        Me.m_PointStart.X = Me.PointToScreen(Point.Empty).X
        Me.m_PointStart.Y = Me.PointToScreen(Point.Empty).Y
    End Sub

    Private Sub ctlXPHM_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, Label1.MouseEnter, Panel2.MouseEnter
        If Me.m_ImageMove = False Then
            Me.BackgroundImage = Me.NormalImage
        Else
            Me.BackgroundImage = Me.PressedImage
        End If
    End Sub
    ''' <summary>
    ''' Leaving shows HoverImage and entering shows NormalImage, so HoverImage is the image shown
    ''' while the pointer is outside.
    ''' </summary>
    Private Sub ctlXPHM_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, Label1.MouseLeave, Panel2.MouseLeave
        If Me.m_ImageMove = False Then
            Me.BackgroundImage = Me.HoverImage
        Else
            Me.BackgroundImage = Me.PressedImage
        End If
    End Sub
    Private Sub ctlXPHM_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, Label1.MouseUp, Panel2.MouseUp
        ' A release outside the recorded bounds skips the update, leaving DisabledImage from
        ' MouseDown in place until the next MouseEnter or MouseLeave.
        Dim blnR As Boolean = Me.MoveInX()
        If blnR Then
            If Me.m_ImageMove = False Then
                Me.BackgroundImage = Me.NormalImage
            Else
                Me.BackgroundImage = Me.PressedImage
            End If
        End If
    End Sub
    ''' <summary>
    ''' Tests whether the cursor's screen position lies in the rectangle starting at the corner
    ''' saved by MouseDown, edges included; for a start of (100,200) and size 80 by 30, cursor
    ''' (180,230) gives offsets 80 and 30 and returns true, while (181,210) gives 81 and returns
    ''' false.
    ''' </summary>
    Private Function MoveInX() As Boolean
        Dim pTemp As Point
        Dim blnR As Boolean
        Dim blnX As Boolean
        Dim blnY As Boolean
        pTemp = System.Windows.Forms.Cursor.Position()
        blnX = (pTemp.X - Me.m_PointStart.X >= 0 And pTemp.X - Me.m_PointStart.X <= Me.Width)
        If blnX Then
            blnY = (pTemp.Y - Me.m_PointStart.Y >= 0 And pTemp.Y - Me.m_PointStart.Y <= Me.Height)
            If blnY Then
                blnR = True
            Else
                blnR = False
            End If
        Else
            blnR = False
        End If
        Return blnR
    End Function

    Private Sub ctlXPHM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Me.Label1.ForeColor = Me.m_ForeColor
        Me.Label1.Text = Me.m_Text
    End Sub

    ''' <summary>
    ''' Label1 and Panel2 clicks are forwarded because clicks on child controls do not raise this
    ''' control's own MouseClick.
    ''' </summary>
    Private Sub Label1_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseClick
        RaiseEvent Selected(sender, e)
    End Sub

    Private Sub ctlXPHM_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        RaiseEvent Selected(sender, e)
    End Sub

    Private Sub Panel2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseClick
        RaiseEvent Selected(sender, e)
    End Sub
End Class
End Namespace
