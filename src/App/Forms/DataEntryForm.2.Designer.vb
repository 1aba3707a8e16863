Namespace App.Forms
Partial Class DataEntryForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents MyPanel1 As FormControls.HoverTrackingPanel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel
End Class
End Namespace
