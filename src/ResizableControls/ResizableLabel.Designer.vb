Namespace ResizableControls
Partial Class ResizableLabel
Inherits System.Windows.Forms.Label

    Private M_Menu_Main As ContextMenuStrip
    Private M_Item_Change_Name As ToolStripMenuItem

End Class
End Namespace
