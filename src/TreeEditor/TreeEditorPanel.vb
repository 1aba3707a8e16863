' A combo-box-like control: a text box and a custom drop-down button sit on a panel inside this
' control, and the button shows a borderless separate Form holding a TreeView and a resize grip.
' Double-clicking an acceptable node copies its text into the text box, closes the popup and
' raises NodeAction with that node. When the tree loses focus, the popup hides unless the cursor
' is over the button, which leaves the button's own click to toggle it. The Layout handler fixes
' this control's height and resets the popup size, and dragging the grip later resizes the popup
' down to a 50 pixel minimum.
Namespace TreeEditor
Friend Class TreeEditorPanel

    ''' <summary>
    ''' Backs IsLocked. When True, double-click accepts any node whose Name differs from the first
    ''' root's Name; otherwise only nodes without children are accepted.
    ''' </summary>
    Private treeview_searchreadonly As Boolean = False
    ''' <summary>
    ''' Distance from the cursor to the popup's bottom-right corner, captured on grip mouse down and
    ''' added back during the drag so the corner keeps that offset instead of jumping under the
    ''' cursor.
    ''' </summary>
    Private dragOffset As Point

    ''' <summary>
    ''' giá trị search khi nhấp vào treeview
    ''' </summary>
    Public Event NodeAction As NodeActionHandler
    Friend Event Selection As System.EventHandler

    ''' <summary>
    ''' Builds all child controls in code. The grip and tree go into panel_border, which goes into
    ''' form f. Form f is never added to this control's Controls, so it is a separate top-level
    ''' window that must be placed in screen coordinates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        panel_transparent_background = New Panel
        panel_transparent_background.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        panel_transparent_background.BackColor = Color.White
        panel_transparent_background.AutoScroll = False
        '
        'textbox_filter
        '
        textbox_filter = New TextBox
        textbox_filter.BorderStyle = System.Windows.Forms.BorderStyle.None
        ' Keeps the filter box white when it becomes read-only.
        AddHandler textbox_filter.ReadOnlyChanged, AddressOf textbox_filter_ReadOnlyChanged
        '
        'button_dropdown
        '
        button_dropdown = New DropDownButton
        AddHandler button_dropdown.Click, AddressOf button_dropdown_Click
        button_dropdown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        '
        'p_resize
        '
        p_resize = New SizeGripLabel
        p_resize.Size = New System.Drawing.Size(9, 9)
        p_resize.BackColor = System.Drawing.Color.Transparent
        p_resize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        AddHandler p_resize.MouseMove, AddressOf p_resize_MouseMove
        AddHandler p_resize.MouseDown, AddressOf p_resize_MouseDown
        '
        'treeview_search
        '
        treeview_search = New TreeView
        treeview_search.BorderStyle = System.Windows.Forms.BorderStyle.None
        AddHandler treeview_search.DoubleClick, AddressOf treeview_search_DoubleClick
        treeview_search.Location = New System.Drawing.Point(0, 0)
        AddHandler treeview_search.LostFocus, AddressOf treeview_search_LostFocus
        '
        'f
        '
        f = New Form
        f.FormBorderStyle = FormBorderStyle.None
        f.BringToFront()
        ' Manual start position lets the Location set before Show take effect.
        f.StartPosition = FormStartPosition.Manual
        f.ShowInTaskbar = False
        f.BackColor = SystemColors.Control
        '
        'panel_border
        '
        panel_border = New Panel
        panel_border.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        panel_border.BackColor = Color.White
        '
        'Me
        '
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        panel_border.Controls.Add(Me.p_resize)
        panel_border.Controls.Add(Me.treeview_search)
        f.Controls.Add(Me.panel_border)
        panel_transparent_background.Controls.AddRange(New Control() {Me.button_dropdown, Me.textbox_filter})
        Me.Controls.Add(panel_transparent_background)
    End Sub

#Region "Property union"

    ''' <summary>
    ''' Only changes which nodes a double-click accepts; the text box is made read-only through
    ''' EditorReadOnly instead.
    ''' </summary>
    Public Property IsLocked() As Boolean
        Get
            Return treeview_searchreadonly
        End Get
        Set(ByVal value As Boolean)
            treeview_searchreadonly = value
        End Set
    End Property
    Public WriteOnly Property EditorForeColor() As System.Drawing.Color
        Set(ByVal value As System.Drawing.Color)
            Me.textbox_filter.ForeColor = value
        End Set
    End Property
    Public WriteOnly Property EditorBackColor() As System.Drawing.Color
        Set(ByVal value As System.Drawing.Color)
            Me.textbox_filter.BackColor = value
        End Set
    End Property
    Public WriteOnly Property EditorReadOnly() As Boolean
        Set(ByVal value As Boolean)
            Me.textbox_filter.ReadOnly = value
        End Set
    End Property
    Public ReadOnly Property TreeNodes() As System.Windows.Forms.TreeNodeCollection
        Get
            Return Me.treeview_search.Nodes
        End Get
    End Property
    Public Property SelectedNode() As System.Windows.Forms.TreeNode
        Get
            Return Me.treeview_search.SelectedNode
        End Get
        Set(ByVal value As System.Windows.Forms.TreeNode)
            Me.treeview_search.SelectedNode = value
        End Set
    End Property
    Public Property ImageList() As System.Windows.Forms.ImageList
        Get
            Return Me.treeview_search.ImageList
        End Get
        Set(ByVal value As System.Windows.Forms.ImageList)
            Me.treeview_search.ImageList = value
        End Set
    End Property
    ''' <summary>
    ''' Text is the filter box's text, so a chosen node's text becomes this control's Text.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return Me.textbox_filter.Text
        End Get
        Set(ByVal value As String)
            Me.textbox_filter.Text = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Pins the grip 1 pixel in from the popup's bottom-right corner, for example Top = 250 - 9 - 1
    ''' = 240 for a 250 pixel popup. It must run after every popup size change.
    ''' </summary>
    Private Sub Resize_Form()
        p_resize.Top = f.Height - p_resize.Height - 1
        p_resize.Left = f.Width - p_resize.Width - 1
    End Sub

    ''' <summary>
    ''' Toggles the popup. When opening, it places the popup directly below this control's left edge
    ''' with no screen-edge check and expands the first root node before showing.
    ''' </summary>
    Private Sub button_dropdown_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim p As System.Drawing.Rectangle
        If Not f.Visible Then
            p = Me.RectangleToScreen(Me.ClientRectangle)
            ' Offsets by panel_transparent_background.Height, which Layout sets to this control's
            ' height minus 2.
            f.Location = New Point(p.X, p.Y + Me.panel_transparent_background.Height)
            If Me.treeview_search.Nodes.Count > 0 Then
                Me.treeview_search.Nodes(0).Expand()
            End If
            f.Show()
            f.BringToFront()
            Resize_Form()
        Else
            f.Hide()
        End If
    End Sub

    ''' <summary>
    ''' The same toggle, but it flips the popup above the control when it would pass the primary
    ''' screen's bottom, and right-aligns it to the panel when it would pass the right edge. Example
    ''' on a 1920x1080 screen: control at (1800,1000), panel 200x26, popup 260x250. Because
    ''' 1000+26+250 = 1276 &gt; 1080, Y = 750. Because 1800+260 = 2060 &gt; 1920, X = 1800+200-260 =
    ''' 1740.
    ''' </summary>
    Public Sub UpdatePopupBounds()
        Dim p As System.Drawing.Rectangle
        Dim screenBounds As System.Drawing.Rectangle
        Dim windowPos As Point
        If Not f.Visible Then
            p = Me.RectangleToScreen(Me.ClientRectangle)
            screenBounds = Screen.PrimaryScreen.Bounds
            windowPos = New Point
            If p.Y + Me.panel_transparent_background.Height + f.Height > screenBounds.Bottom Then
                windowPos.Y = p.Y - f.Height
            Else
                windowPos.Y = p.Y + Me.panel_transparent_background.Height
            End If
            If p.X + f.Width > screenBounds.Right Then
                windowPos.X = p.X + Me.panel_transparent_background.Width - f.Width
            Else
                windowPos.X = p.X
            End If
            f.Location = windowPos
            If Me.treeview_search.Nodes.Count > 0 Then
                Me.treeview_search.Nodes(0).Expand()
            End If
            f.Show()
            f.BringToFront()
            Resize_Form()
        Else
            f.Hide()
        End If
    End Sub

    ''' <summary>
    ''' New size is the cursor minus the popup's top-left plus dragOffset, clamped to at least 50
    ''' each way. Example: popup at (100,100), offset (3,4), cursor at (350,300) gives 253x204. The
    ''' tree is shrunk by the grip width in both directions so the square grip stays uncovered.
    ''' </summary>
    Private Sub p_resize_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim targetWidth As Integer, tagetHeight As Integer

        If e.Button = Windows.Forms.MouseButtons.Left Then
            'tính kích thước thay đổi dựa trên vị trí hiện tại và vị trí lúc nhấn vào mouse
            targetWidth = Windows.Forms.Cursor.Position.X - f.Location.X
            targetWidth = targetWidth + dragOffset.X
            tagetHeight = Windows.Forms.Cursor.Position.Y - f.Location.Y
            tagetHeight = tagetHeight + dragOffset.Y
            If targetWidth < 50 Then targetWidth = 50
            If tagetHeight < 50 Then tagetHeight = 50
            f.Size = New Size(targetWidth, tagetHeight)
            panel_border.Size = f.Size
            treeview_search.Size = New Size(f.Size.Width - p_resize.Width, f.Size.Height - p_resize.Width)
            Resize_Form()
        End If
    End Sub

    Private Sub p_resize_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim targetWidth As Integer
        Dim tagetHeight As Integer
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Absolute distances from the cursor to the right and bottom of the popup's client
            ' area in screen coordinates.
            targetWidth = Math.Abs(Windows.Forms.Cursor.Position.X - f.RectangleToScreen(f.ClientRectangle).Right)
            tagetHeight = Math.Abs(Windows.Forms.Cursor.Position.Y - f.RectangleToScreen(f.ClientRectangle).Bottom)
            dragOffset = New Point(targetWidth, tagetHeight)
        End If
    End Sub

    ''' <summary>
    ''' If the cursor is over the drop-down button, the popup is left open so that button's click
    ''' handler closes it; hiding here as well would make that click reopen it.
    ''' </summary>
    Private Sub treeview_search_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim p As System.Drawing.Rectangle = Me.button_dropdown.RectangleToScreen(Me.button_dropdown.ClientRectangle)
        If Not p.Contains(Windows.Forms.Cursor.Position) Then
            f.Hide()
        End If
    End Sub

    Private Sub treeview_search_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.treeview_search.SelectedNode Is Nothing Then Return
        ' The root comparison is by Name, so any node sharing the first root's Name falls through
        ' to the leaf-only branch.
        If treeview_searchreadonly AndAlso Me.treeview_search.SelectedNode.Name <> Me.treeview_search.Nodes(0).Name Then
            Me.textbox_filter.Text = Me.treeview_search.SelectedNode.Text
            ' The popup is visible here, so the click handler takes its hide branch.
            button_dropdown_Click(sender, Nothing)
            RaiseEvent NodeAction(Me.treeview_search.SelectedNode)
        ElseIf Me.treeview_search.SelectedNode.Nodes.Count = 0 Then
            Me.textbox_filter.Text = Me.treeview_search.SelectedNode.Text
            button_dropdown_Click(sender, Nothing)
            RaiseEvent NodeAction(Me.treeview_search.SelectedNode)
        End If
    End Sub

    ''' <summary>
    ''' Forces this control's height to the text box height plus 8 and lays out the children from
    ''' it. Example: a 20 pixel text box gives height 28, panel height 26, and a 16x22 button at x =
    ''' Width - 20. The popup is reset to 250 high on every layout, which discards any size set with
    ''' the grip.
    ''' </summary>
    Private Sub TreeEditorPanel_Layout(ByVal sender As Object, ByVal e As LayoutEventArgs) Handles MyBase.Layout
        Me.Height = Me.textbox_filter.Height + 8
        panel_transparent_background.Size = New Size(Me.Width, Me.Height - 2)
        button_dropdown.Size = New Size(16, Me.Height - 6)
        button_dropdown.Location = New Point(Me.Width - button_dropdown.Width - 4, 0)
        textbox_filter.Location = New Point(2, 2)
        textbox_filter.Width = Me.Width - button_dropdown.Width - 4
        f.Size = New Size(Me.Width + 60, 250) 'cộng thêm width của control ko cho view thanh scroll ngang
        panel_border.Size = Me.f.Size
        ' Tree height also subtracts p_resize.Width; the grip is square, so this matches its
        ' height.
        treeview_search.Width = f.Width - p_resize.Width
        treeview_search.Height = f.Height - p_resize.Width
        Resize_Form()
    End Sub

    Private Sub textbox_filter_ReadOnlyChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Only becoming read-only changes the color; clearing ReadOnly leaves the back color as it
        ' is.
        If Me.textbox_filter.ReadOnly Then
            Me.textbox_filter.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Label that draws the standard size grip in black over its full bounds.
    ''' </summary>
    Private Class SizeGripLabel
        Inherits System.Windows.Forms.Label

        Public Sub New()
            Me.SetStyle(ControlStyles.UserPaint, True)
            Me.SetStyle(ControlStyles.DoubleBuffer, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            ControlPaint.DrawSizeGrip(e.Graphics, Color.Black, 1, 0, Me.Size.Width, Me.Size.Height)
        End Sub
    End Class

    ''' <summary>
    ''' Button that paints a combo-box arrow over its whole area after the base paint. The arrow is
    ''' drawn pushed between mouse down and mouse up, and normal otherwise.
    ''' </summary>
    Private Class DropDownButton
        Inherits System.Windows.Forms.Button

        Private currentState As System.Windows.Forms.ButtonState

        Public Sub New()
            Me.SetStyle(ControlStyles.UserPaint, True)
            Me.SetStyle(ControlStyles.DoubleBuffer, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            currentState = System.Windows.Forms.ButtonState.Pushed
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
            currentState = System.Windows.Forms.ButtonState.Normal
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            ControlPaint.DrawComboButton(e.Graphics, 0, 0, Me.Width, Me.Height, currentState)
        End Sub
    End Class

    ''' <summary>
    ''' Signature of NodeAction; it receives the tree's selected node at the time of the
    ''' double-click.
    ''' </summary>
    Friend Delegate Sub NodeActionHandler(ByVal node As System.Windows.Forms.TreeNode)

End Class
End Namespace
