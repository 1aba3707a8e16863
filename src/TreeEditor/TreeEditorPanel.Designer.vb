Namespace TreeEditor
Partial Class TreeEditorPanel
    Inherits System.Windows.Forms.UserControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        If disposing AndAlso f IsNot Nothing Then
            f.Dispose()
            f = Nothing
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.Container = Nothing

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'TreeEditorPanel
        '
        Me.Name = Localization.ResourceStrings.agff(51486)
        Me.Size = New System.Drawing.Size(127, 27)
        Me.ResumeLayout(False)
    End Sub

    Private panel_transparent_background As Panel
    Private panel_border As Panel
    Private textbox_filter As TextBox
    Private button_dropdown As DropDownButton
    Private p_resize As SizeGripLabel
    Private treeview_search As TreeView
    Private f As Form

End Class
End Namespace
