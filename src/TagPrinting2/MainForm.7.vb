' Manages the tag grid and its print action. A mouse click on DataGridView1 copies the current row
' into a StartupState kept in _currentTag. The print menu item opens a BarcodePrintForm for that
' state only when its Subtitle is non-empty. BuildRow separately maps a TimingState onto a
' dd.AppState, and closing the form clears IsPaymentEnabled on App.Forms4.MainForm.
Namespace TagPrinting2
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Most fields are copied straight from timing. nzj is computed by ExecuteSteps on the trimmed
    ''' Suffix with argument 2, and nzx and nzv get fixed values rather than anything from timing.
    ''' </summary>
    Private Function BuildRow(ByVal timing As Scheduling.TimingState) As dd.AppState
        Dim state As New dd.AppState
        state.nzh = timing.Suffix
        state.nzi = timing.Prefix
        state.nzj = CStr(AppCore.Settings2.ExecuteSteps(Trim(timing.Suffix), 2))
        state.nzk = timing.Subtitle
        state.nzl = timing.Header
        state.nzm = timing.Footer
        ' Footer holds the category name; its Record gives the title, as in ToStartupState.
        state.nzn = CType(GetIndexValue(timing.Footer), App.Entities.Record).Title
        state.nzo = timing.Tag
        state.nzp = timing.[Alias]
        state.nzq = timing.Message
        state.nzr = timing.Comment
        state.nzs = timing.Offset
        state.nzt = timing.Description
        state.nzu = timing.Rate
        state.nzw = timing.Scale
        state.nzx = 1
        state.nzv = ""

        Return state
    End Function


    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintTagMenuItem.Click

        ' This relies on LoadCurrentRow, which stores an empty state for a blank or failed row, so
        ' no dialog opens until a row with a Subtitle is clicked.
        If CType(_currentTag, Startup.StartupState).Subtitle <> "" Then
            Dim printForm As New BarcodePrinting.BarcodePrintForm(CType(_currentTag, Startup.StartupState))
            printForm.ShowDialog()
        End If
    End Sub

    Private Sub LoadCurrentRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseClick

        ' Any failure lands in the catch and resets _currentTag to an empty state, for example no
        ' current row, or a cell that CDbl cannot convert such as DBNull or non-numeric text.
        Try
            Dim rowIndex As Long = -1
            rowIndex = Me.DataGridView1.CurrentRow.Index
            Dim state As New Startup.StartupState()
            state.Subtitle = Me.DataGridView1.Rows(rowIndex).Cells(0).Value
            state.Summary = Me.DataGridView1.Rows(rowIndex).Cells(1).Value
            state.Title = Me.DataGridView1.Rows(rowIndex).Cells(2).Value
            state.Prefix = Me.DataGridView1.Rows(rowIndex).Cells(3).Value
            state.Separator = Me.DataGridView1.Rows(rowIndex).Cells(4).Value
            state.Header = Me.DataGridView1.Rows(rowIndex).Cells(5).Value
            state.Tooltip = Me.DataGridView1.Rows(rowIndex).Cells(6).Value
            state.Hint = Me.DataGridView1.Rows(rowIndex).Cells(7).Value
            state.Offset = CDbl(Me.DataGridView1.Rows(rowIndex).Cells(8).Value)
            state.Height = CDbl(Me.DataGridView1.Rows(rowIndex).Cells(9).Value)
            ' Column 10 is not read, and Caption comes from column 11.
            state.Caption = Me.DataGridView1.Rows(rowIndex).Cells(11).Value

            Dim hasSubtitle As Boolean = state.Subtitle <> ""

            If hasSubtitle Then
                _currentTag = state
            Else
                _currentTag = New Startup.StartupState()
            End If
        Catch ex As Exception
            _currentTag = New Startup.StartupState()
        End Try
    End Sub

    Private Sub OnFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        App.Forms4.MainForm.IsPaymentEnabled = False
    End Sub
End Class
End Namespace
