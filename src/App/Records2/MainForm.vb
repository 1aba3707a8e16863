' Sets up the form's grids. DataGridView1 gets fourteen fixed, unsortable columns whose header
' text is looked up through ResourceStrings.agff, and only column 10 is editable. DataGridView2
' gets fourteen matching columns with no header text. The constructor attaches the load and
' closing handlers before InitializeComponent runs. On load, the form fills two text boxes, builds
' the columns, records two heights from the first grid into fields and then calls ResetEntries.
' FillGrid keeps the second grid lined up with the first by copying each column's width across by
' index.
Imports Localization

Namespace App.Records2
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
        Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
        Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
        Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
        Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
        Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
        Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
        Friend WithEvents MyProgress1 As ProgressUI.ProgressPanel
        Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
        Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
        Friend WithEvents MyPanel1 As FormControls.HoverTrackingPanel
        Friend WithEvents CrystalButton2 As Handlers.StyledButton
        Friend WithEvents MyTextBox3 As InputControls.CustomTextBox
        Friend WithEvents MyLineTextBox2 As TextControls.UnderlinedTextBox
        Friend WithEvents MyLineTextBox3 As TextControls.UnderlinedTextBox
        Friend WithEvents MyLineTextBox4 As TextControls.UnderlinedTextBox
        Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Private _cachedState As System.ComponentModel.IContainer

        ''' <summary>
        ''' Holds DataGridView1.ColumnHeadersHeight as it stands when the form loads.
        ''' </summary>
        Dim _retryCount As Integer
        ''' <summary>
        ''' Holds DataGridView1.RowTemplate.Height as it stands when the form loads.
        ''' </summary>
        Dim _columnCount As Integer

        Public Sub New()
            InitializeAppState()
            ' Only the handler is registered here, so HandleFormLoad can reach the controls
            ' created by InitializeComponent once the form loads.
            BindLoadEvent(Me, New EventHandler(AddressOf HandleFormLoad))
            BindFormClosingEvent(Me, New FormClosingEventHandler(AddressOf HandleFormClosing))
            InitializeComponent()
        End Sub

        Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' The date picker's value at load time is formatted with the pattern string from
            ' ResourceStrings.agff.
            Me.MyLineTextBox4.Text = Format(Me.DateTimePicker1.Value, ResourceStrings.agff(50408))
            Me.MyLineTextBox3.Text = GetDataContext()
            ConfigureColumns()
            ' The heights are read after ConfigureColumns has rebuilt the grid, so the recorded
            ' values reflect the grid as finally configured.
            _retryCount = Me.DataGridView1.ColumnHeadersHeight
            _columnCount = Me.DataGridView1.RowTemplate.Height
            ResetEntries()
        End Sub

        ''' <summary>
        ''' Both grids are rebuilt from scratch each call, so calling it again discards any existing
        ''' columns and their cell data.
        ''' </summary>
        Private Sub ConfigureColumns()
            With Me.DataGridView1
                .Columns.Clear()
                ' Clearing DataSource leaves the grid unbound, so only the columns added below
                ' define its layout.
                .DataSource = Nothing
                ' Column names are the index strings "0" through "13", so a column can be found by
                ' Columns("3") as well as Columns(3).
                .Columns.Add(CStr(0), ResourceStrings.agff(28274))
                .Columns.Add(CStr(1), ResourceStrings.agff(28262))
                .Columns.Add(CStr(2), ResourceStrings.agff(49298))
                .Columns.Add(CStr(3), ResourceStrings.agff(50432))
                .Columns.Add(CStr(4), ResourceStrings.agff(28232))
                .Columns.Add(CStr(5), ResourceStrings.agff(28224))
                .Columns.Add(CStr(6), ResourceStrings.agff(28208))
                .Columns.Add(CStr(7), ResourceStrings.agff(28200))
                .Columns.Add(CStr(8), ResourceStrings.agff(28118))
                .Columns.Add(CStr(9), ResourceStrings.agff(50440))
                .Columns.Add(CStr(10), ResourceStrings.agff(50450))
                .Columns.Add(CStr(11), ResourceStrings.agff(50460))
                .Columns.Add(CStr(12), ResourceStrings.agff(28216))
                .Columns.Add(CStr(13), ResourceStrings.agff(24268))
                ' Only the first two columns get explicit widths, and the other twelve keep the
                ' grid's default width.
                .Columns(0).Width = 80
                .Columns(1).Width = 70
                ' Turning sorting off on every column keeps the rows in insertion order, so a
                ' row's index keeps matching its position.
                For i As Integer = 0 To .Columns.Count - 1
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
                .Columns(0).ReadOnly = True
                .Columns(1).ReadOnly = True
                .Columns(2).ReadOnly = True
                .Columns(3).ReadOnly = True
                .Columns(4).ReadOnly = True
                .Columns(5).ReadOnly = True
                .Columns(6).ReadOnly = True
                .Columns(7).ReadOnly = True
                .Columns(8).ReadOnly = True
                .Columns(9).ReadOnly = True
                ' Column 10 is the only cell the user can edit, and every other column is
                ' read-only.
                .Columns(10).ReadOnly = False
                .Columns(11).ReadOnly = True
                .Columns(12).ReadOnly = True
                .Columns(13).ReadOnly = True
            End With
            With Me.DataGridView2
                .Columns.Clear()
                .DataSource = Nothing
                ' These columns match DataGridView1 one for one by index, which FillGrid depends
                ' on when it copies widths.
                .Columns.Add(CStr(0), "")
                .Columns.Add(CStr(1), "")
                .Columns.Add(CStr(2), "")
                .Columns.Add(CStr(3), "")
                .Columns.Add(CStr(4), "")
                .Columns.Add(CStr(5), "")
                .Columns.Add(CStr(6), "")
                .Columns.Add(CStr(7), "")
                .Columns.Add(CStr(8), "")
                .Columns.Add(CStr(9), "")
                .Columns.Add(CStr(10), "")
                .Columns.Add(CStr(11), "")
                .Columns.Add(CStr(12), "")
                .Columns.Add(CStr(13), "")
                For i As Integer = 0 To .Columns.Count - 1
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
                ' With all column headers empty, this corner cell holds the grid's only header
                ' text.
                .TopLeftHeaderCell.Value = ResourceStrings.agff(49778)
            End With
        End Sub

        ''' <summary>
        ''' Mirrors the widths from DataGridView1 onto DataGridView2, so that if column 0 of the
        ''' first grid is 80 wide, column 0 of the second is set to 80.
        ''' </summary>
        Private Sub FillGrid()
            Try
                For i As Integer = 0 To Me.DataGridView1.Columns.Count - 1
                    Me.DataGridView2.Columns(i).Width = Me.DataGridView1.Columns(i).Width
                Next
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Namespace
