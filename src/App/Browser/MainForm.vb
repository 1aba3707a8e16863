' Prepares the browser form on load: it sets up the grid columns, fills the tree, shows the stored
' data key in the text box and keeps a trimmed, normalized copy as the filter text, then starts
' the background worker.
Namespace App.Browser
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declaring the controls WithEvents lets Handles clauses attach their event handlers.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MyPanel3 As FormControls.HoverTrackingPanel
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TagPrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MtSplitter1 As Splitters.ThreeDSplitter
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel6 As FormControls.HoverTrackingPanel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents MyPanel1 As FormControls.HoverTrackingPanel
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyPanel5 As FormControls.HoverTrackingPanel
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents MyTextBox3 As InputControls.CustomTextBox

    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeColumns()
        PopulateTree(TreeView1)
        MyTextBox3.Focus()
        ' The box shows the key unchanged, while _filterText gets the trimmed, normalized form, so
        ' " abc " is displayed with its spaces; _dataKey must not be Nothing, or Trim throws.
        MyTextBox3.Text = _dataKey
        _filterText = NormalizeEntry(_dataKey.Trim())
        ' Both flags must be set before RunWorkerAsync, since ReportProgress and CancelAsync throw
        ' InvalidOperationException when they are off.
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws if the worker is already running, so this check skips a second
        ' start.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub
End Class
End Namespace
