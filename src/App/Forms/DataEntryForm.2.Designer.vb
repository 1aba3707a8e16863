Namespace App.Forms
Partial Class DataEntryForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents MyPanel1 As FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel
End Class
End Namespace
