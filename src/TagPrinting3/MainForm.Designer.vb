Namespace TagPrinting3
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ResetCache()
        AddLoadHandler(Me, New EventHandler(AddressOf InitializeForm))
        AddFormClosingHandler(Me, New FormClosingEventHandler(AddressOf AllowClose))
        _cachedFlagOne = False
        _pendingFlag = False
        _currentRecord = New Startup.StartupState()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _resources IsNot Nothing Then
                DisposeObject(_resources)
            End If
        Finally
            DisposeForm(Me, disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private _resources As Object

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MyPanel1 As FormControls.HoverTrackingPanel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel3 As FormControls.HoverTrackingPanel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MyLineTextBox4 As TextControls.UnderlinedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyLineTextBox3 As TextControls.UnderlinedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyLineTextBox2 As TextControls.UnderlinedTextBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents MyComboBox1 As SelectionControls.SearchComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PngButton1 As App.Ui4.ImageButton
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents PngButton7 As App.Ui4.ImageButton
    Friend WithEvents PngButton6 As App.Ui4.ImageButton
    Friend WithEvents PngButton5 As App.Ui4.ImageButton
    Friend WithEvents PngButton4 As App.Ui4.ImageButton
    Friend WithEvents PngButton3 As App.Ui4.ImageButton
    Friend WithEvents PngButton2 As App.Ui4.ImageButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents MyComboBox6 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox5 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox4 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox3 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox2 As SelectionControls.SearchComboBox
    Friend WithEvents MyComboBox9 As SelectionControls.SearchComboBox
    Friend WithEvents TreeViewComboBox1 As TreeEditor.TreeEditorPanel
    Friend WithEvents MyTextBox16 As InputControls.CustomTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox15 As InputControls.CustomTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox14 As InputControls.CustomTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox13 As InputControls.CustomTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox4 As InputControls.CustomTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As InputControls.CustomTextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As InputControls.CustomTextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CrystalButton2 As Handlers.StyledButton
    Friend WithEvents MyTextBox3 As InputControls.CustomTextBox
    Friend WithEvents CrystalButton3 As Handlers.StyledButton
    Friend WithEvents CrystalButton1 As Handlers.StyledButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintTagMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents MyProgress1 As ProgressUI.ProgressPanel

    Private _loadCount As Integer
    Private _columnCount As Integer
    Private _cachedFlagOne As Boolean
    Private _cachedValueOne As Object
    Private _cachedFlagTwo As Boolean
    Private _cachedValueTwo As Object
    Private _cachedFlagThree As Boolean
    Private _cachedValueThree As Object
    Private _cachedFlagFour As Boolean
    Private _cachedValueFour As Object
    Private _cachedFlagFive As Boolean
    Private _cachedValueFive As Object
    Private _cachedFlagSix As Boolean
    Private _cachedValueSix As Object
    Private _cachedFlagSeven As Boolean
    Private _cachedValueSeven As Object
    Private _cachedFlagEight As Boolean
    Private _cachedValueEight As Object
    Private _isBusy As Boolean
    Private _pendingFlag As Boolean
    Private _currentRecord As Object
End Class
End Namespace
