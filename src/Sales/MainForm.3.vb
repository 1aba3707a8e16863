' Sets up the sales form when it loads. The date and helper text boxes are filled, both grids get
' a fixed fourteen-column layout, then grid data, the combo setting and LoadImportData run, and
' totals are recalculated. BuildRecord reads one row of the first grid back into a ReportHeader by
' column position, so it depends on the column order that ConfigureGridColumns creates. Row add
' and remove handlers keep the first grid's row headers numbered from 1.
Imports System.IO.Ports
Imports System.Windows.Forms


Imports System.Data.OleDb

Imports System.Drawing.Printing

Imports WC_PrintTemplate.WC_PrintTemplate

Namespace Sales
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With KeyPreview on, the form sees key events before the focused control does.
        Me.KeyPreview = True
        ' The picker's date is formatted with a format string taken from resource 50408.
        MyLineTextBox4.Text = Format(DateTimePicker1.Value, Localization.ResourceStrings.GetString(50408))
        MyLineTextBox3.Text = GetHelperValue()
        ' Columns must exist before LoadGridData fills rows, so this order matters.
        ConfigureGridColumns()
        ' Stores the grid's header height and row template height in fields before any rows are
        ' loaded.
        _gridRowCount = DataGridView1.ColumnHeadersHeight
        _gridColumnCount = DataGridView1.RowTemplate.Height
        LoadGridData()
        ' The CType cast throws if Slot09 holds anything other than bi.AppSettings.
        MyComboBox1.Text = CType(AppCore.Settings2.Slot09, bi.AppSettings).gwf
        LoadImportData()
        ' The flag is raised only after all loading is done, and just before the first
        ' RecalculateTotals call.
        _isInitialized = True
        RecalculateTotals()
    End Sub

    Private Sub ConfigureGridColumns()
        ' Clearing both the columns and the DataSource rebuilds the layout from scratch, so
        ' repeated calls don't stack columns.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        ' Columns are named "0" to "13" with blank headers; their positions are what BuildRecord
        ' reads by index.
        DataGridView1.Columns.Add(CStr(0), "")
        DataGridView1.Columns.Add(CStr(1), "")
        DataGridView1.Columns.Add(CStr(2), "")
        DataGridView1.Columns.Add(CStr(3), "")
        DataGridView1.Columns.Add(CStr(4), "")
        DataGridView1.Columns.Add(CStr(5), "")
        DataGridView1.Columns.Add(CStr(6), "")
        DataGridView1.Columns.Add(CStr(7), "")
        DataGridView1.Columns.Add(CStr(8), "")
        DataGridView1.Columns.Add(CStr(9), "")
        DataGridView1.Columns.Add(CStr(10), "")
        DataGridView1.Columns.Add(CStr(11), "")
        DataGridView1.Columns.Add(CStr(12), "")
        DataGridView1.Columns.Add(CStr(13), "")
        DataGridView1.Columns(0).Width = 80
        DataGridView1.Columns(1).Width = 70
        DataGridView1.Columns(13).Width = 80

        For i As Integer = 0 To DataGridView1.Columns.Count - 1
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Every column of the first grid is read-only, so users can't edit its cells directly.
        DataGridView1.Columns(0).ReadOnly = True
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(4).ReadOnly = True
        DataGridView1.Columns(5).ReadOnly = True
        DataGridView1.Columns(6).ReadOnly = True
        DataGridView1.Columns(7).ReadOnly = True
        DataGridView1.Columns(8).ReadOnly = True
        DataGridView1.Columns(9).ReadOnly = True
        DataGridView1.Columns(10).ReadOnly = True
        DataGridView1.Columns(11).ReadOnly = True
        DataGridView1.Columns(12).ReadOnly = True
        DataGridView1.Columns(13).ReadOnly = True
        ' Columns 3 to 5 stay hidden in both grids but still hold values that BuildRecord copies.
        DataGridView1.Columns(3).Visible = False
        DataGridView1.Columns(4).Visible = False
        DataGridView1.Columns(5).Visible = False

        DataGridView2.Columns.Clear()
        DataGridView2.DataSource = Nothing
        DataGridView2.Columns.Add(CStr(0), "")
        DataGridView2.Columns.Add(CStr(1), "")
        DataGridView2.Columns.Add(CStr(2), "")
        DataGridView2.Columns.Add(CStr(3), "")
        DataGridView2.Columns.Add(CStr(4), "")
        DataGridView2.Columns.Add(CStr(5), "")
        DataGridView2.Columns.Add(CStr(6), "")
        DataGridView2.Columns.Add(CStr(7), "")
        DataGridView2.Columns.Add(CStr(8), "")
        DataGridView2.Columns.Add(CStr(9), "")
        DataGridView2.Columns.Add(CStr(10), "")
        DataGridView2.Columns.Add(CStr(11), "")
        DataGridView2.Columns.Add(CStr(12), "")
        DataGridView2.Columns.Add(CStr(13), "")
        ' The second grid gets no ReadOnly settings here, unlike the first.
        DataGridView2.Columns(3).Visible = False
        DataGridView2.Columns(4).Visible = False
        DataGridView2.Columns(5).Visible = False

        For i As Integer = 0 To DataGridView2.Columns.Count - 1
            DataGridView2.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        DataGridView2.TopLeftHeaderCell.Value = ""
    End Sub

    ''' <summary>
    ''' Converts by column index. CStr of an empty cell (Nothing) gives Nothing, and CDbl of Nothing
    ''' gives 0. Non-numeric text in cells 8, 9, 10 or 12 throws, and so does DBNull.
    ''' </summary>
    Private Function BuildRecord(rowIndex As Integer) As App.Reporting.ReportHeader
        Dim record As New App.Reporting.ReportHeader
        record.acye = CStr(DataGridView1.Rows(rowIndex).Cells(0).Value)
        record.acyd = CStr(DataGridView1.Rows(rowIndex).Cells(1).Value)
        record.Status = CStr(DataGridView1.Rows(rowIndex).Cells(2).Value)
        record.acyg = CStr(DataGridView1.Rows(rowIndex).Cells(3).Value)
        record.acyh = CStr(DataGridView1.Rows(rowIndex).Cells(4).Value)
        record.Source = CStr(DataGridView1.Rows(rowIndex).Cells(5).Value)
        record.Tag = CStr(DataGridView1.Rows(rowIndex).Cells(6).Value)
        record.acyk = CStr(DataGridView1.Rows(rowIndex).Cells(7).Value)
        record.acyl = CDbl(DataGridView1.Rows(rowIndex).Cells(8).Value)
        record.acyn = CDbl(DataGridView1.Rows(rowIndex).Cells(9).Value)
        record.acyo = CDbl(DataGridView1.Rows(rowIndex).Cells(10).Value)
        record.acyp = CStr(DataGridView1.Rows(rowIndex).Cells(11).Value)
        record.acyr = CDbl(DataGridView1.Rows(rowIndex).Cells(12).Value)
        record.acyb = CStr(DataGridView1.Rows(rowIndex).Cells(13).Value)
        Return record
    End Function


    Private Sub OnRowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim lieshu As New DataGridViewTextBoxColumn

        ' Renumbers every header except the last row. With 3 rows, rows 0 and 1 get "1" and "2",
        ' and row 2 stays unnumbered.
        For j As Int32 = 0 To DataGridView1.Rows.Count - 2

            DataGridView1.Rows(j).HeaderCell.Value = (j + 1).ToString
        Next
    End Sub

    Private Sub OnRowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Dim lieshu As New DataGridViewTextBoxColumn

        ' Same renumbering after a removal, so the labels stay consecutive. Removing one of 4 rows
        ' relabels the first two as "1" and "2".
        For j As Int32 = 0 To DataGridView1.Rows.Count - 2

            DataGridView1.Rows(j).HeaderCell.Value = (j + 1).ToString

        Next


    End Sub


End Class
End Namespace
