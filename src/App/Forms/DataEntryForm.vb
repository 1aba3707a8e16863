Namespace App.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class DataEntryForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents _splitter As System.Windows.Forms.Splitter
    Friend WithEvents _inputBox1 As InputControls.CustomTextBox
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _panel1 As FormControls.HoverTrackingPanel
    Friend WithEvents _separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _labelButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _labelButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _button2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _button1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _button3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _backgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _panel2 As FormControls.HoverTrackingPanel
    Friend WithEvents _dataGrid1 As System.Windows.Forms.DataGridView
    Friend WithEvents _inputBox5 As InputControls.CustomTextBox
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _inputBox4 As InputControls.CustomTextBox
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _inputBox2 As InputControls.CustomTextBox
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _inputBox8 As InputControls.CustomTextBox
    Friend WithEvents _label10 As System.Windows.Forms.Label
    Friend WithEvents _inputBox7 As InputControls.CustomTextBox
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _inputBox6 As InputControls.CustomTextBox
    Friend WithEvents _label8 As System.Windows.Forms.Label
    Friend WithEvents _datePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents _datePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents _inputBox3 As SelectionControls.SearchComboBox
    Friend WithEvents _pngButton As App.Ui4.ImageButton
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _button4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _separator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _button5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _progress As ProgressUI.ProgressPanel
    Friend WithEvents _dataGrid2 As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Field initializers run before the constructor body, so this session state already exists
    ''' when InitializeComponent runs.
    ''' </summary>
    Private _cachedSettings As Object = New App.Timing.SessionState()
    ''' <summary>
    ''' Both flags start False and _pendingData starts as Nothing.
    ''' </summary>
    Private _hasChanges As Boolean
    Private _pendingData As Object
    Private _hasPending As Boolean

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent creates them, so code
    ''' that touches them must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skipped when disposing is False (finalizer path), because other managed objects may
            ' already have been finalized. A Nothing _resource is skipped as well.
            If disposing AndAlso _resource IsNot Nothing Then
                ' _resource must implement IDisposable whenever it is set, or this cast throws;
                ' the Finally block still runs either way.
                CType(_resource, IDisposable).Dispose()
            End If
        Finally
            ' Runs in Finally so the base form releases its controls and window handle even if
            ' disposing _resource throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
