Namespace Sales
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel4 As FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel3 As FormControls.HoverTrackingPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyLineTextBox3 As TextControls.UnderlinedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyLineTextBox2 As TextControls.UnderlinedTextBox
    Friend WithEvents MyLineTextBox1 As TextControls.UnderlinedTextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents MyPanel5 As FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel7 As FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel9 As FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel6 As FormControls.HoverTrackingPanel
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel8 As FormControls.HoverTrackingPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CrystalButton2 As Handlers.StyledButton
    Friend WithEvents CrystalButton1 As Handlers.StyledButton
    Friend WithEvents MyTextBox1 As InputControls.CustomTextBox
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel12 As FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel11 As FormControls.HoverTrackingPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MyPanel10 As FormControls.HoverTrackingPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
