Namespace Sales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents Panel2 As FormControls.HoverTrackingPanel
    Friend WithEvents Panel4 As FormControls.HoverTrackingPanel
    Friend WithEvents Panel3 As FormControls.HoverTrackingPanel
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents LineTextBox3 As TextControls.UnderlinedTextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LineTextBox2 As TextControls.UnderlinedTextBox
    Friend WithEvents LineTextBox1 As TextControls.UnderlinedTextBox
    Friend WithEvents ToolStrip12 As System.Windows.Forms.ToolStrip
    Friend WithEvents Panel5 As FormControls.HoverTrackingPanel
    Friend WithEvents Panel7 As FormControls.HoverTrackingPanel
    Friend WithEvents Panel9 As FormControls.HoverTrackingPanel
    Friend WithEvents Panel6 As FormControls.HoverTrackingPanel
    Friend WithEvents Splitter32 As System.Windows.Forms.Splitter
    Friend WithEvents Panel8 As FormControls.HoverTrackingPanel
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents CrystalButton22 As Handlers.StyledButton
    Friend WithEvents CrystalButton12 As Handlers.StyledButton
    Friend WithEvents TextBox1 As InputControls.CustomTextBox
    Friend WithEvents Splitter22 As System.Windows.Forms.Splitter
    Friend WithEvents Panel12 As FormControls.HoverTrackingPanel
    Friend WithEvents Panel11 As FormControls.HoverTrackingPanel
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As FormControls.HoverTrackingPanel
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton32 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton42 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton52 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator52 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton62 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator62 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton72 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PngButton12 As App.Ui4.ImageButton
    Friend WithEvents DataGridView12 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DateTimePicker12 As System.Windows.Forms.DateTimePicker
    Friend WithEvents LineTextBox4 As TextControls.UnderlinedTextBox
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ComboBox1 As SelectionControls.SearchComboBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip12 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConvertToReturnItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteRowItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator72 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditQuantityAmountItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetAsGiftItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator82 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddQuantityItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReduceQuantityItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents BarCodePrintDocument As System.Drawing.Printing.PrintDocument

    Dim _gridRowCount As Integer
    Dim _gridColumnCount As Integer
    Dim _editingActive As Boolean = False
    Dim _currentRow As Integer = 1
    ''' <summary>
    ''' Declared As Object, so every member use of this field is late bound. That compiles only with
    ''' Option Strict Off, and a misspelled member fails at run time rather than at build.
    ''' </summary>
    Dim _context As Object = New App.Timing.SessionState
    Dim _importBatch As AppCore.Settings2.LayoutInfo
    ''' <summary>
    ''' Also typed As Object, so calls on it are late bound and checked only at run time.
    ''' </summary>
    Dim _importData As Object = New SideSingleTemplate.MDImportData
    Dim _isInitialized As Boolean = False

    Public Sub New()
        ' WithEvents fields stay Nothing until assigned, and their Handles clauses attach only on
        ' assignment. Any constructor code that relies on the controls or their events set up here
        ' has to follow this call.
        InitializeLayout()
    End Sub

    ''' <summary>
    ''' The debugger steps over this method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False when this runs from the finalizer. Other managed objects may
            ' already be finalized by then, so the container is disposed only on an explicit
            ' Dispose.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
