' A main Windows Forms window, declared as a partial designer class that holds its toolbar, grid,
' date picker, context menu, printing and background worker controls, plus a few state fields. The
' constructor runs InitializeLayout, and Dispose releases the component container before handing
' off to the base form.
Namespace Sales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses, and rebinds
    ''' those handlers whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PngButton1 As App.Ui4.ImageButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents MyLineTextBox4 As TextControls.UnderlinedTextBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents MyComboBox1 As SelectionControls.SearchComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConvertToReturnMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteRowMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditQuantityAmountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GiftMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddQuantityMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReduceQuantityMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' The grid size fields start at zero and the editing flags at False, while _currentRow starts
    ''' at 1, not 0.
    ''' </summary>
    Dim _gridRowCount As Integer
    Dim _gridColumnCount As Integer
    Dim _editingActive As Boolean = False
    Dim _currentRow As Integer = 1
    ''' <summary>
    ''' Field initializers run before the constructor body, so this object and _importData exist
    ''' before InitializeLayout is called; because both are typed as Object, their members are
    ''' resolved late at run time.
    ''' </summary>
    Dim _context As Object = New App.Timing.SessionState
    Dim _importBatch As AppCore.Settings2.LayoutInfo
    Dim _importData As Object = New SideSingleTemplate.MDImportData
    Dim _isInitialized As Boolean = False

    Public Sub New()
        InitializeLayout()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False when called from the finalizer, so managed components are
            ' released only on an explicit Dispose; _components stays Nothing when no container
            ' was created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The Finally block runs the base disposal even if releasing a component throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
