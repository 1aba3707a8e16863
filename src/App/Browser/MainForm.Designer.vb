Namespace App.Browser
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private _lastValue As Object
    Friend WithEvents _backgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _toolStripButtonOne As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripSeparatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _toolStripButtonTwo As System.Windows.Forms.ToolStripButton
    Friend WithEvents _panelThree As FormControls.HoverTrackingPanel
    Friend WithEvents _treeView As System.Windows.Forms.TreeView
    Friend WithEvents _toolStripSeparatorTwo As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _toolStripButtonThree As System.Windows.Forms.ToolStripButton
    Friend WithEvents _contextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _tagPrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _splitter As Splitters.ThreeDSplitter
    Friend WithEvents _panelTwo As FormControls.HoverTrackingPanel
    Friend WithEvents _panelSix As FormControls.HoverTrackingPanel
    Friend WithEvents _dataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents _panelOne As FormControls.HoverTrackingPanel
    Friend WithEvents _dataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents _label As System.Windows.Forms.Label
    Friend WithEvents _panelFive As FormControls.HoverTrackingPanel
    Friend WithEvents _radioButtonFive As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButtonFour As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButtonThree As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButtonTwo As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButtonOne As System.Windows.Forms.RadioButton
    Friend WithEvents _textBoxThree As InputControls.CustomTextBox
    Private _dataKey As Object = ""
    Private _filterText As Object = ""
    Private _searchText As Object = ""
    Private _isBusy As Boolean = False
    Private _viewState As Object = New dd.AppState()
    Private _pendingRow As Object = New dd.AppState()

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _lastValue IsNot Nothing Then
                _lastValue.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
