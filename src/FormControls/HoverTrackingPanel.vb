Namespace FormControls
Partial Class HoverTrackingPanel
    Inherits System.Windows.Forms.Panel

    Public Sub New()

        PrepareControl(Me)

        '' Enable usercontrol double buffering to prevent flickering due
        '' to the paint method being called when it shouldn't be.
        SetStyle(ControlStyles.DoubleBuffer, True)


        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)


        '' Force the panel control to have all of its painting occur within the
        '' OnPaint method.
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        ' AllPaintingInWmPaint only takes effect when UserPaint is also set, so the two are set
        ' together.
        SetStyle(ControlStyles.UserPaint, True)


        UpdateStyles()
    End Sub

    ''' <summary>
    ''' Called when a new control is added to the container control.
    ''' </summary>
    Protected Overrides Sub OnControlAdded(ByVal e As System.Windows.Forms.ControlEventArgs)
        '' Link a delegate to the added control's MouseLeave event.
        Dim txt As Control = e.Control
        ' Every child reports its MouseLeave here. Leaving the panel straight from a child then
        ' still raises the panel's MouseLeave.
        AddHandler txt.MouseLeave, AddressOf HandleChildMouseLeave

        MyBase.OnControlAdded(e)
    End Sub

    ''' <summary>
    ''' Windows sends MouseLeave to the panel when the cursor moves onto one of its children. The
    ''' bounds check drops that case, so the event fires only when the cursor leaves the client
    ''' area.
    ''' </summary>
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        '''@remark - Have to verify whether the mouse has actually left a
        '''          container control or whether the server control mouse event
        '''          is not still active.

        '' Make sure the cursor has actually left the bounds of this control.
        If Not RectangleToScreen(ClientRectangle).Contains(Control.MousePosition) Then
            '' Raise the MouseLeave event.
            MyBase.OnMouseLeave(e)
        End If

    End Sub

    ''' <summary>
    ''' This raises the panel's MouseLeave with the child's event args, and only when the cursor is
    ''' outside the panel's client area in screen coordinates.
    ''' </summary>
    Public Sub HandleChildMouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '''@remarks - Do NOT get in the habit of using the following procedure on any
        '''          other custom control. This procedure handles the MouseLeave
        '''          event of the child controls so that the control's ParentForm
        '''          sub control panels will work.
        '''
        '''          The problem occurs because a parent form with controls located
        '''          on sub panel controls can not be tracked by the parent form via
        '''          the subpanel control's mouse events. A sub panel control's
        '''          parent control is itself therefore the subpanel's parent must
        '''          be called. Conecptually if you have a WinForm with a dropdown
        '''          menu and a custom containter control (eg: User Control), then
        '''          tracking the dropdown menu from the user control will BREAK
        '''          (eg: display of dropdown associated to the user control. If
        '''          you remove its dock and move it off-screen then the dropdown
        '''          will be displayed).
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim b As Boolean = Not RectangleToScreen(ClientRectangle).Contains(Control.MousePosition)
        ' The cursor is still over the panel surface or another child, so no event is raised.
        If b = False Then Exit Sub

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''' FINALLY fire the MouseLeave parent control event
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        MyBase.OnMouseLeave(e)
    End Sub

End Class
End Namespace
