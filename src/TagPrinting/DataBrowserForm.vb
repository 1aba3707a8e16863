Namespace TagPrinting
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Friend Class DataBrowserForm
        Inherits System.Windows.Forms.Form

        Private _resource As System.ComponentModel.IContainer

        ''' <summary>
        ''' WithEvents lets Handles clauses wire these controls. Assigning a new object to one of
        ''' these fields detaches its handlers from the old control and attaches them to the new
        ''' one.
        ''' </summary>
        Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
        Friend WithEvents _toolStripLabelOne As System.Windows.Forms.ToolStripButton
        Friend WithEvents _toolStripSeparatorOne As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents _toolStripLabelTwo As System.Windows.Forms.ToolStripButton
        Friend WithEvents _toolStripSeparatorTwo As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents _toolStripButtonTwo As System.Windows.Forms.ToolStripButton
        Friend WithEvents _toolStripSeparatorThree As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents _toolStripButtonOne As System.Windows.Forms.ToolStripButton
        Friend WithEvents _toolStripSeparatorFour As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents _toolStripButtonThree As System.Windows.Forms.ToolStripButton
        Friend WithEvents _panelOne As FormControls.HoverTrackingPanel
        Friend WithEvents _treeView As System.Windows.Forms.TreeView
        Friend WithEvents _splitterTwo As System.Windows.Forms.Splitter
        Friend WithEvents _splitterOne As System.Windows.Forms.Splitter
        Friend WithEvents _panelTwo As FormControls.HoverTrackingPanel
        Friend WithEvents _panelFour As FormControls.HoverTrackingPanel
        Friend WithEvents _splitterThree As System.Windows.Forms.Splitter
        Friend WithEvents _panelThree As FormControls.HoverTrackingPanel
        Friend WithEvents _dataGridView As System.Windows.Forms.DataGridView
        ''' <summary>
        ''' DoWork runs on a thread-pool thread, so work for these workers must reach the controls
        ''' only through ProgressChanged or RunWorkerCompleted.
        ''' </summary>
        Friend WithEvents _backgroundWorkerOne As System.ComponentModel.BackgroundWorker
        Friend WithEvents _textBoxOne As InputControls.CustomTextBox
        Friend WithEvents _labelOne As System.Windows.Forms.Label
        Friend WithEvents _textBoxFour As InputControls.CustomTextBox
        Friend WithEvents _labelFour As System.Windows.Forms.Label
        Friend WithEvents _textBoxTwo As InputControls.CustomTextBox
        Friend WithEvents _labelTwo As System.Windows.Forms.Label
        Friend WithEvents _textBoxEighteen As InputControls.CustomTextBox
        Friend WithEvents _labelEighteen As System.Windows.Forms.Label
        Friend WithEvents _labelSeventeen As System.Windows.Forms.Label
        Friend WithEvents _textBoxSixteen As InputControls.CustomTextBox
        Friend WithEvents _labelSixteen As System.Windows.Forms.Label
        Friend WithEvents _textBoxFifteen As InputControls.CustomTextBox
        Friend WithEvents _labelFifteen As System.Windows.Forms.Label
        Friend WithEvents _textBoxFourteen As InputControls.CustomTextBox
        Friend WithEvents _labelFourteen As System.Windows.Forms.Label
        Friend WithEvents _textBoxThirteen As InputControls.CustomTextBox
        Friend WithEvents _labelThirteen As System.Windows.Forms.Label
        Friend WithEvents _textBoxTwelve As InputControls.CustomTextBox
        Friend WithEvents _labelTwelve As System.Windows.Forms.Label
        Friend WithEvents _labelEleven As System.Windows.Forms.Label
        Friend WithEvents _labelTen As System.Windows.Forms.Label
        Friend WithEvents _labelNine As System.Windows.Forms.Label
        Friend WithEvents _labelEight As System.Windows.Forms.Label
        Friend WithEvents _labelSeven As System.Windows.Forms.Label
        Friend WithEvents _labelSix As System.Windows.Forms.Label
        Friend WithEvents _labelFive As System.Windows.Forms.Label
        Friend WithEvents _comboBoxOne As SelectionControls.SearchComboBox
        Friend WithEvents _treeViewComboBox As TreeEditor.TreeEditorPanel
        Friend WithEvents _comboBoxSix As SelectionControls.SearchComboBox
        Friend WithEvents _comboBoxFive As SelectionControls.SearchComboBox
        Friend WithEvents _comboBoxFour As SelectionControls.SearchComboBox
        Friend WithEvents _comboBoxThree As SelectionControls.SearchComboBox
        Friend WithEvents _comboBoxTwo As SelectionControls.SearchComboBox
        Friend WithEvents _comboBoxSeven As SelectionControls.SearchComboBox
        Friend WithEvents _radioButtonThree As System.Windows.Forms.RadioButton
        Friend WithEvents _radioButtonTwo As System.Windows.Forms.RadioButton
        Friend WithEvents _radioButtonOne As System.Windows.Forms.RadioButton
        Friend WithEvents _comboBoxEight As SelectionControls.SearchComboBox
        Friend WithEvents _checkBoxOne As System.Windows.Forms.CheckBox
        Friend WithEvents _pngButtonSeven As App.Ui4.ImageButton
        Friend WithEvents _pngButtonSix As App.Ui4.ImageButton
        Friend WithEvents _pngButtonFive As App.Ui4.ImageButton
        Friend WithEvents _pngButtonFour As App.Ui4.ImageButton
        Friend WithEvents _pngButtonThree As App.Ui4.ImageButton
        Friend WithEvents _pngButtonTwo As App.Ui4.ImageButton
        Friend WithEvents _pngButtonOne As App.Ui4.ImageButton
        Friend WithEvents _toolStripSeparatorFive As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents _toolStripButtonFour As System.Windows.Forms.ToolStripButton
        Friend WithEvents _backgroundWorkerTwo As System.ComponentModel.BackgroundWorker
        Friend WithEvents _backgroundWorkerThree As System.ComponentModel.BackgroundWorker
        Friend WithEvents _checkBoxTwo As System.Windows.Forms.CheckBox
        Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
        Friend WithEvents _toolStripSeparatorSix As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents _toolStripButtonFive As System.Windows.Forms.ToolStripButton
        Friend WithEvents _contextMenuStrip As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents _printTagMenuItem As System.Windows.Forms.ToolStripMenuItem

        Private _needsRefresh As Boolean
        ''' <summary>
        ''' _dataSource and _loadRequest start as two separate StartupState instances, so a
        ''' reference comparison between them is False until one is reassigned.
        ''' </summary>
        Private _dataSource As Object = New Startup.StartupState()
        Private _loadRequest As Object = New Startup.StartupState()
        ''' <summary>
        ''' This starts as a String rather than Nothing, so reading it before assignment does not
        ''' yield Nothing.
        ''' </summary>
        Private _saveRequest As Object = ""
        Private _pageIndex As Integer = 0
        Private _stateValueOne As Object
        Private _stateFlagTwo As Boolean
        Private _stateValueTwo As Object
        Private _stateFlagThree As Boolean
        Private _stateValueThree As Object
        Private _stateFlagFour As Boolean
        Private _stateValueFour As Object
        Private _stateFlagFive As Boolean
        Private _stateValueFive As Object
        Private _stateFlagSix As Boolean
        Private _stateValueSix As Object
        Private _stateFlagSeven As Boolean
        Private _stateValueSeven As Object
        Private _stateFlagEight As Boolean
        Private _rowEntries As Object
        Private _isReadOnly As Boolean
        ''' <summary>
        ''' Printing stays off until this is set; False is also the default for Boolean.
        ''' </summary>
        Private _isPrintingEnabled As Boolean = False

        ''' <summary>
        ''' In VB, field initializers run before the constructor body, so the StartupState objects
        ''' and the empty _saveRequest already exist when InitializeComponent runs.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                ' _resource may stay Nothing, so it is checked before disposing.
                If disposing AndAlso _resource IsNot Nothing Then
                    _resource.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub
    End Class
End Namespace
