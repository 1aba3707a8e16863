Namespace App.Forms3
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As Object

    Friend WithEvents _mainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _firstButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _firstSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _secondButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _secondSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _thirdButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _thirdSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _fourthButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _fourthSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _fifthButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _fifthSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _sixthButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _leftPanel As FormControls.HoverTrackingPanel
    Friend WithEvents _fourthInput As TextControls.UnderlinedTextBox
    Friend WithEvents _datePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents _fifthLabel As System.Windows.Forms.Label
    Friend WithEvents _fourthLabel As System.Windows.Forms.Label
    Friend WithEvents _thirdInput As TextControls.UnderlinedTextBox
    Friend WithEvents _thirdLabel As System.Windows.Forms.Label
    Friend WithEvents _secondInput As TextControls.UnderlinedTextBox
    Friend WithEvents _splitter As System.Windows.Forms.Splitter
    Friend WithEvents _rightPanel As FormControls.HoverTrackingPanel
    Friend WithEvents _dataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _crystalButton As Handlers.StyledButton
    Friend WithEvents _searchTextBox As InputControls.CustomTextBox
    Friend WithEvents _secondWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _separator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _actionButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _contextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private _pendingCount As Integer
    Private _columnCount As Integer
    Private _designerReady As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                CType(_components, IDisposable).Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
