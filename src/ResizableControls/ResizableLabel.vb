' A label the user can move by dragging its body and can resize by dragging its lower-right
' corner, with a context menu for renaming its text. MouseDown records the grab point and clears
' both mode flags. On each move one handler sets Edge from the pointer position and another moves
' or resizes the control depending on Edge. MouseUp clears the flags and Edge again.
Namespace ResizableControls
Friend Class ResizableLabel

    ''' <summary>
    ''' m_drag and m_resize latch the mode on the first move after a press. Once one is set, the
    ''' other branch's condition fails until MouseDown or MouseUp resets both flags.
    ''' </summary>
    Private m_drag As Boolean
    Private m_resize As Boolean
    ''' <summary>
    ''' Pointer position in the control's own coordinates. It is the grab point while moving and the
    ''' last pointer position while resizing.
    ''' </summary>
    Private m_xpos As Short
    Private m_ypos As Short
    Private m_offset As Short
    Public _hostObject As Object
    Private m_edge As ResizeEdge

    Private Sub Control_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Me.m_xpos = CShort(e.X)
            Me.m_ypos = CShort(e.Y)
            Me.m_drag = False
            Me.m_resize = False
        End If

        ' Exceptions are swallowed, so a host that is Nothing or lacks SelectControl does not stop
        ' the press.
        Try
            Me.Focus()
            Me._hostObject.SelectControl(Me)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove
        Dim c As Control = CType(sender, Control)
        Dim new_Loc As Point
        Dim new_Size As Size

        If Me.Edge = ResizeEdge.None Then
            m_drag = True
            new_Loc = New Point()
            If e.Button = System.Windows.Forms.MouseButtons.Left And m_drag And Not m_resize Then
                ' m_xpos is not updated here because the control moves along with the pointer. The
                ' grab point stays at the same spot inside the control.
                new_Loc.X = c.Location.X + (e.X - m_xpos)
                new_Loc.Y = c.Location.Y + (e.Y - m_ypos)

                c.Location = new_Loc
            End If
        Else
            m_resize = True
            If e.Button = System.Windows.Forms.MouseButtons.Left And Not m_drag And m_resize Then
                ' Each axis is checked on its own and must stay above 10. With Height 25, a move
                ' of -20 gives 5, so the height stays 25 while the width can still change.
                If c.Size.Width + (e.X - m_xpos) > 10 Then
                    new_Size.Width = c.Size.Width + (e.X - m_xpos)
                Else
                    new_Size.Width = c.Size.Width
                End If

                If c.Size.Height + (e.Y - m_ypos) > 10 Then
                    new_Size.Height = c.Size.Height + (e.Y - m_ypos)
                Else
                    new_Size.Height = c.Size.Height
                End If

                c.Size = new_Size

                ' The pointer moves relative to the control, so the base is reset after each step.
                ' With Width 130, m_xpos 125 and e.X 135, the width becomes 140 and m_xpos becomes
                ' 135.
                m_xpos = CShort(e.X)
                m_ypos = CShort(e.Y)
            End If
        End If
    End Sub

    Private Sub Control_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Me.m_drag = False
            Me.m_resize = False
            Me.Edge = ResizeEdge.None
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        Me.M_Menu_Main = New ContextMenuStrip
        Me.m_edge = ResizeEdge.None
        Me.BackColor = Color.Tomato
        Me.Cursor = Cursors.SizeAll
        Me.Size = New Size(130, 25)
        Me.TextAlign = ContentAlignment.MiddleLeft
        Me.M_Item_Change_Name = New ToolStripMenuItem
        Dim arg As ToolStripItem = Me.M_Item_Change_Name
        arg.Name = "M_Item_Change_Name"
        arg.Text = "更改名称"
        Dim items As ToolStripItemCollection = Me.M_Menu_Main.Items
        items.Clear()
        AddHandler arg.Click, AddressOf ChangeName
        items.Add(Me.M_Item_Change_Name)
        Me.ContextMenuStrip = Me.M_Menu_Main
        ' With AutoSize off, setting Text keeps the 130×25 size instead of fitting the label to
        ' the text.
        Me.AutoSize = False
    End Sub

    Private Sub ChangeName(ByVal sender As Object, ByVal e As EventArgs)
        Dim newName As String = InputBox("", Me.M_Item_Change_Name.Text, Me.Text)
        ' InputBox returns an empty string on cancel, so cancelling or clearing the box keeps the
        ' current text.
        If newName <> "" Then Me.Text = newName
    End Sub

    Public Property Edge As ResizeEdge
        Get
            Return Me.m_edge
        End Get
        Set(ByVal value As ResizeEdge)
            Me.m_edge = value
            ' Opposite edges and corners share a cursor, and None or any other value shows the
            ' move cursor.
            Select Case value
                Case ResizeEdge.Left
                    Me.Cursor = Cursors.SizeWE
                Case ResizeEdge.TopLeft
                    Me.Cursor = Cursors.SizeNWSE
                Case ResizeEdge.Top
                    Me.Cursor = Cursors.SizeNS
                Case ResizeEdge.TopRight
                    Me.Cursor = Cursors.SizeNESW
                Case ResizeEdge.Right
                    Me.Cursor = Cursors.SizeWE
                Case ResizeEdge.BottomRight
                    Me.Cursor = Cursors.SizeNWSE
                Case ResizeEdge.Bottom
                    Me.Cursor = Cursors.SizeNS
                Case ResizeEdge.BottomLeft
                    Me.Cursor = Cursors.SizeNESW
                Case Else
                    Me.Cursor = Cursors.SizeAll
            End Select
        End Set
    End Property

    Private Sub Control_MouseMoveEdge(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove
        ' The band is 6 pixels wide. With Width 130 and Height 25, the point (127, 22) gives
        ' BottomRight. A point inside any other border band leaves Edge as it was.
        Dim o_pos As Point = e.Location

        'only the lower-right corner switches to resizing; the other borders keep the current edge
        If o_pos.X < 6 And o_pos.Y < 6 Then
            'top-left
        ElseIf o_pos.X < 6 And o_pos.Y > Me.Height - 6 Then
            'bottom-left
        ElseIf o_pos.X > Me.Width - 6 And o_pos.Y > Me.Height - 6 Then
            Me.Edge = ResizeEdge.BottomRight
        ElseIf o_pos.X > Me.Width - 6 And o_pos.Y < 6 Then
            'top-right
        ElseIf o_pos.X < 6 Then
            'left
        ElseIf o_pos.X > Me.Width - 6 Then
            'right
        ElseIf o_pos.Y < 6 Then
            'up
        ElseIf o_pos.Y > Me.Height - 6 Then
            'down
        Else
            Me.Edge = ResizeEdge.None
        End If
    End Sub

End Class
End Namespace
