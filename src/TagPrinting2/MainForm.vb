' Declares part of the main window as a Windows Forms form: control fields, private state fields,
' a constructor and disposal. The constructor sets the printing and dragging flags, creates a
' startup-state object, then calls InitializeComponent. Dispose releases the component container
' before handing off to the base form. The Boolean and Object fields below hold state that
' persists for the form's lifetime.
Imports System.ComponentModel
Imports System.Security.Cryptography.X509Certificates
Imports WC_PrintTemplate
Imports MySql.Data.MySqlClient
Imports NPOI
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports UPDataStructure


Namespace TagPrinting2
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for non-visual components; it stays Nothing unless something assigns it, so
    ''' Dispose checks it before use.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods wire to these controls through Handles clauses, and assigning a new
    ''' instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents CrystalButton3 As Handlers.StyledButton
    Friend WithEvents CrystalButton1 As Handlers.StyledButton
    Friend WithEvents CrystalButton2 As Handlers.StyledButton
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel
    Friend WithEvents MyTextBox3 As InputControls.CustomTextBox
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
    Friend WithEvents MyLineTextBox4 As TextControls.UnderlinedTextBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyLineTextBox3 As TextControls.UnderlinedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyLineTextBox2 As TextControls.UnderlinedTextBox
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel3 As FormControls.HoverTrackingPanel
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintTagMenuItem As System.Windows.Forms.ToolStripMenuItem


    ''' <summary>
    ''' These state fields start at their defaults (0, False, Nothing) until code sets them.
    ''' </summary>
    Dim _rowIndex As Integer
    Dim _savedColumnIndex As Integer
    Dim _isPrinting As Boolean
    ''' <summary>
    ''' Declared As Object, so they accept any value and carry no compile-time type for their
    ''' contents.
    ''' </summary>
    Dim _lineItems As Object
    Dim _isPageCached As Boolean
    Dim _selectedTag As Object
    Dim _hasSelectedTag As Boolean
    Dim _pageItems As Object
    Dim _isLocked As Boolean
    Dim _filterValue As Object
    Dim _hasFilterValue As Boolean
    Dim _columnItems As Object
    Dim _hasSortKey As Boolean
    Dim _gridState As Object
    Dim _hasChanges As Boolean
    Dim _itemValues As Object
    Dim _hasSettingsSnapshot As Boolean
    Dim _dataSource As Object
    Dim _checkOnLoad As Boolean
    Dim _isDragging As Boolean
    Dim _currentTag As Object


    ''' <summary>
    ''' Both flags already default to False; setting them here makes the starting state explicit.
    ''' </summary>
    Public Sub New()
        _isPrinting = False
        _isDragging = False
        ' Assigned before InitializeComponent, so _currentTag is already non-Nothing while the
        ' form's controls are being built.
        Me._currentTag = New Startup.StartupState
        InitializeComponent()
    End Sub


    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs base disposal even if disposing the container throws.
        Try
            ' When disposing is False, managed objects are left alone and only the base call runs.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub


End Class
End Namespace
