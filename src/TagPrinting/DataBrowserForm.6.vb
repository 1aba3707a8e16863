' Handles the events of a tag-browsing form: it fills a secondary combo from the chosen record,
' finishes grid loads and saves, sets the text in MyTextBox4, keeps MyTextBox15 as a product of
' two fields, and opens the print dialog. Each background worker hands its whole job to the UI
' thread with Invoke. Its completion handler then resizes the grid so the last row is read-only
' and takes up the remaining height. Three radio buttons choose how MyTextBox4 gets its text: from
' GetIfpValue, from BuildKey, or typed by hand. The handlers on the key's input fields rebuild the
' key only while RadioButton2 is checked.
Imports System.ComponentModel
Imports App.Config
Imports App.Entities
Imports App.Forms4
Imports App.Models
Imports App.Models3
Imports App.Storage
Imports AppCore
Imports BarcodePrinting
Imports Dialogs
Imports Localization
Imports Startup

Namespace TagPrinting
    Partial Friend Class DataBrowserForm
        Inherits Form

        ''' <summary>
        ''' Refills MyComboBox6 from the record that MyComboBox1's text resolves to. Each source
        ''' string is split on '|' and its parts are added after a blank first item, so "x|y" gives
        ''' the items "", "x", "y".
        ''' </summary>
        Private Sub ImportRows(ByVal sender As Object, ByVal e As EventArgs) Handles MyComboBox1.TextChanged
            Dim record As Record
            Dim rowIndex As Integer
            Dim parts As String()
            Dim partIndex As Integer
            Dim settings As ConnectionSettings
            Dim values As String()
            Dim valueIndex As Integer

            record = New Record()
            record = CType(ResolveIdx(Me.MyComboBox1.Text), Record)

            ' An empty Notes takes its items from _rowEntries, but only in read-only mode. In any
            ' other case the combo keeps its old items.
            If record.Notes = "" Then

                If _isReadOnly Then

                    Me.MyComboBox6.Items.Clear()
                    Me.MyComboBox6.Items.Add("")

                    ' Each element of _rowEntries is trimmed and split on its own, so the entries
                    ' "a|b" and "c" add a, b and c after the blank item.
                    For rowIndex = 0 To DirectCast(_rowEntries, Array).Length - 1
                        parts = New String(0) {}
                        parts = CType(SplitText(TrimString(DirectCast(_rowEntries, Object())(rowIndex)), New Char() {"|"c}), String())

                        ' An exception while adding drops the rest of that entry's parts without
                        ' notice and moves on to the next entry.
                        Try
                            For partIndex = 0 To parts.Length - 1
                                Me.MyComboBox6.Items.Add(parts(partIndex))
                            Next
                        Catch ex As Exception
                        End Try
                    Next

                End If

            Else

                settings = New ConnectionSettings()
                ' A non-empty Notes is resolved as connection settings whose DatabaseName holds
                ' the '|'-separated list. An empty DatabaseName leaves the combo untouched.
                settings = CType(ResolveSession(record.Notes), ConnectionSettings)

                If settings.DatabaseName <> "" Then

                    Me.MyComboBox6.Items.Clear()
                    Me.MyComboBox6.Items.Add("")

                    values = New String(0) {}
                    values = CType(SplitText(TrimString(settings.DatabaseName), New Char() {"|"c}), String())

                    Try
                        For valueIndex = 0 To values.Length - 1
                            Me.MyComboBox6.Items.Add(values(valueIndex))
                        Next
                    Catch ex As Exception
                    End Try

                End If

            End If
        End Sub

        Private Sub OnLoadDataWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker2.DoWork
            ' Invoke blocks the worker until HandleDataTableChanged has run on the UI thread with
            ' the item looked up from the request's Prefix. The grid therefore has its new data
            ' before RunWorkerCompleted fires.
            Me.Invoke(New EventHandler(AddressOf HandleDataTableChanged), New Object() {LookupItem(DirectCast(_loadRequest, StartupState).Prefix), EventArgs.Empty})
        End Sub

        Private Sub OnLoadDataCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
            Dim headerHeight As Integer
            Dim rowHeight As Integer
            Dim lastRow As Integer
            Dim columnIndex As Integer
            Dim isOverflow As Boolean

            ' Both heights are read before the data source call, and the sizing below depends on
            ' them.
            headerHeight = Me.DataGridView1.ColumnHeadersHeight
            rowHeight = Me.DataGridView1.RowTemplate.Height
            ' Reads a property of the data source and calls a method on it, both named by resource
            ' strings, passing an empty string. RowCount is read only after this call.
            CallByName(CallByName(Me.DataGridView1.DataSource, ResourceStrings.agff(25320), CallType.Get), ResourceStrings.agff(8066), CallType.Method, "")
            lastRow = Me.DataGridView1.RowCount - 1

            Try
                ' With sorting off, a header click cannot reorder rows, so the row sized below
                ' stays last.
                For columnIndex = 0 To Me.DataGridView1.Columns.Count - 1
                    Me.DataGridView1.Columns(columnIndex).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            Catch ex As Exception
            End Try

            Try
                ' With a single row, that row fills the grid. For a 300 pixel grid with a 25 pixel
                ' header this is 300 - 25 - 0 - 2 = 273. An empty grid makes lastRow -1, and the
                ' exception this throws is swallowed by the Catch.
                If lastRow = 0 Then
                    Me.DataGridView1.Rows(lastRow).Height = Me.DataGridView1.Height - headerHeight - (Me.DataGridView1.RowCount - 1) * rowHeight - 2
                    Me.DataGridView1.Rows(lastRow).ReadOnly = True
                Else
                    ' The row before the last one is restored to normal height and made editable,
                    ' so it stays usable after new rows are added.
                    Me.DataGridView1.Rows(lastRow - 1).ReadOnly = False
                    Me.DataGridView1.Rows(lastRow - 1).Height = rowHeight

                    ' Counts the header and every row except the last. With a 25 pixel header, 5
                    ' rows of 22 pixels and a 300 pixel grid, this gives 25 + 4*22 = 113, which
                    ' does not overflow.
                    isOverflow = headerHeight + (Me.DataGridView1.RowCount - 1) * rowHeight > Me.DataGridView1.Height

                    If isOverflow Then
                        ' When the real rows already overflow the grid, the last row shrinks to 10
                        ' pixels and does not take up more space.
                        Me.DataGridView1.Rows(lastRow).Height = 10
                        Me.DataGridView1.Rows(lastRow).ReadOnly = True
                    Else
                        ' Otherwise the last row takes what is left, which is 300 - 25 - 88 - 2 =
                        ' 185 pixels in the example above.
                        Me.DataGridView1.Rows(lastRow).Height = Me.DataGridView1.Height - headerHeight - (Me.DataGridView1.RowCount - 1) * rowHeight - 2
                        Me.DataGridView1.Rows(lastRow).ReadOnly = True
                    End If

                    Me.DataGridView1.ClearSelection()
                    ' Scrolls the last editable row to the top of the view.
                    Me.DataGridView1.FirstDisplayedScrollingRowIndex = lastRow - 1
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Same Invoke pattern as the load worker, using the group that LookupGroup returns for
        ''' _saveRequest.
        ''' </summary>
        Private Sub OnSaveDataWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            Me.Invoke(New EventHandler(AddressOf HandleDataTableChanged), New Object() {LookupGroup(_saveRequest), EventArgs.Empty})
        End Sub

        ''' <summary>
        ''' Sizes the rows the same way as OnLoadDataCompleted but leaves the selection and scroll
        ''' position unchanged.
        ''' </summary>
        Private Sub OnSaveDataCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            Dim headerHeight As Integer
            Dim rowHeight As Integer
            Dim lastRow As Integer
            Dim columnIndex As Integer
            Dim isOverflow As Boolean

            headerHeight = Me.DataGridView1.ColumnHeadersHeight
            rowHeight = Me.DataGridView1.RowTemplate.Height
            CallByName(CallByName(Me.DataGridView1.DataSource, ResourceStrings.agff(25320), CallType.Get), ResourceStrings.agff(8066), CallType.Method, "")
            lastRow = Me.DataGridView1.RowCount - 1

            Try
                For columnIndex = 0 To Me.DataGridView1.Columns.Count - 1
                    Me.DataGridView1.Columns(columnIndex).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            Catch ex As Exception
            End Try

            Try
                If lastRow = 0 Then
                    Me.DataGridView1.Rows(lastRow).Height = Me.DataGridView1.Height - headerHeight - (Me.DataGridView1.RowCount - 1) * rowHeight - 2
                    Me.DataGridView1.Rows(lastRow).ReadOnly = True
                Else
                    Me.DataGridView1.Rows(lastRow - 1).ReadOnly = False
                    Me.DataGridView1.Rows(lastRow - 1).Height = rowHeight

                    isOverflow = headerHeight + (Me.DataGridView1.RowCount - 1) * rowHeight > Me.DataGridView1.Height

                    If isOverflow Then
                        Me.DataGridView1.Rows(lastRow).Height = 10
                        Me.DataGridView1.Rows(lastRow).ReadOnly = True
                    Else
                        Me.DataGridView1.Rows(lastRow).Height = Me.DataGridView1.Height - headerHeight - (Me.DataGridView1.RowCount - 1) * rowHeight - 2
                        Me.DataGridView1.Rows(lastRow).ReadOnly = True
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub OnRefreshStatus(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton1.Click
            If Me.RadioButton1.Checked Then
                ' Only fires on a click while checked, so the text comes from GetIfpValue when
                ' this option is picked.
                Me.MyTextBox4.Text = GetIfpValue()
            End If
        End Sub

        Private Sub OnUpdateStatusBar(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton2.Click
            If Me.RadioButton2.Checked Then
                Me.MyTextBox4.Text = BuildKey()
            End If
        End Sub

        ''' <summary>
        ''' MyTextBox4 can be edited by hand only in the third mode, and any other mode locks it
        ''' again.
        ''' </summary>
        Private Sub OnSetControlsEnabled(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton3.CheckedChanged
            If Me.RadioButton3.Checked Then
                Me.MyTextBox4.ReadOnly = False
            Else
                Me.MyTextBox4.ReadOnly = True
            End If
        End Sub

        Private Sub OnRefreshCounts(ByVal sender As Object, ByVal e As EventArgs) Handles MyTextBox1.TextChanged
            ' Each input used by BuildKey rebuilds the key on change while RadioButton2 is
            ' checked, so MyTextBox4 follows the user's edits.
            If Me.RadioButton2.Checked Then
                Me.MyTextBox4.Text = BuildKey()
            End If
        End Sub

        Private Sub OnUpdateSelection(ByVal sender As Object, ByVal e As EventArgs) Handles MyComboBox2.TextChanged
            If Me.RadioButton2.Checked Then
                Me.MyTextBox4.Text = BuildKey()
            End If
        End Sub

        Private Sub OnValidateInput(ByVal sender As Object, ByVal e As EventArgs) Handles MyComboBox5.TextChanged
            If Me.RadioButton2.Checked Then
                Me.MyTextBox4.Text = BuildKey()
            End If
        End Sub

        Private Sub OnToggleEditMode(ByVal sender As Object, ByVal e As EventArgs) Handles MyComboBox6.TextChanged
            If Me.RadioButton2.Checked Then
                Me.MyTextBox4.Text = BuildKey()
            End If
        End Sub

        ''' <summary>
        ''' Joins the MyTextBox1 text with fields of three entities looked up from combo texts: the
        ''' state's Description, the page's Url and the account's Email, in that order.
        ''' </summary>
        Private Function BuildKey() As String
            Dim key As String
            Dim state As RecordState
            Dim page As PageRecord
            Dim account As AccountRecord

            state = New RecordState()
            page = New PageRecord()
            account = New AccountRecord()

            state = CType(LoadResource(Me.MyComboBox2.Text), RecordState)
            page = CType(FormatText(Me.MyComboBox5.Text), PageRecord)
            account = CType(LoadAccount(Me.MyComboBox6.Text), AccountRecord)

            key = Me.MyTextBox1.Text & state.Description & page.Url & account.Email

            Return key
        End Function

        Private Sub OnTotalChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyTextBox14.TextChanged
            ' An edit to MyTextBox14 always recomputes the product. For example, "2" times "3.5"
            ' writes "7".
            Me.MyTextBox15.Text = (ParseDouble(Me.MyTextBox13.Text) * ParseDouble(Me.MyTextBox14.Text)).ToString()
        End Sub

        Private Sub OnRecalculateTotals(ByVal sender As Object, ByVal e As EventArgs) Handles MyTextBox13.TextChanged
            ' An edit to MyTextBox13 fills in the product only while MyTextBox15 parses to 0, so a
            ' non-zero value already there is kept.
            If ParseDouble(Me.MyTextBox15.Text) = 0 Then
                Me.MyTextBox15.Text = (ParseDouble(Me.MyTextBox13.Text) * ParseDouble(Me.MyTextBox14.Text)).ToString()
            End If
        End Sub

        Private Sub OnUpdateFooter(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox2.CheckedChanged
            ' Clearing CheckBox2 refreshes MyTextBox4 from GetIfpValue, but only in the first
            ' mode.
            If Not Me.CheckBox2.Checked And Me.RadioButton1.Checked Then
                Me.MyTextBox4.Text = GetIfpValue()
            End If
        End Sub

        Private Sub OnFormShown(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton5.Click
            Dim printForm As BarcodePrintForm
            Dim noticeForm As TitleDragForm

            ' The print form opens only when IsEdkMatch accepts the resource string and the two
            ' fields of Settings2.Slot09. Otherwise a notice form built from two resource strings
            ' is shown instead.
            If IsEdkMatch(ResourceStrings.agff(4268), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi) Then
                ' The print form is given _dataSource cast to StartupState.
                printForm = New BarcodePrintForm(CType(_dataSource, StartupState))
                ShowFormDialog(printForm)
            Else
                noticeForm = New TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
                ShowFormDialog(noticeForm)
            End If
        End Sub

        ''' <summary>
        ''' The grid's menu item prints the same tag as the toolbar button.
        ''' </summary>
        Private Sub OnFormActivated(ByVal sender As Object, ByVal e As EventArgs) Handles PrintTagMenuItem.Click
            Dim printForm As BarcodePrintForm
            Dim noticeForm As TitleDragForm

            If IsEdkMatch(ResourceStrings.agff(4268), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi) Then
                printForm = New BarcodePrintForm(CType(_dataSource, StartupState))
                ShowFormDialog(printForm)
            Else
                noticeForm = New TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
                ShowFormDialog(noticeForm)
            End If
        End Sub

        Private Sub OnFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
            ' Closing this form clears IsCustomerDisplayOn on the MainForm that GetBindingForm
            ' returns for the current UI context.
            CType(GetBindingForm(GetUiContext()), MainForm).IsCustomerDisplayOn = False
        End Sub

    End Class
End Namespace
