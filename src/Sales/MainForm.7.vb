' Handles three actions on the sales form and renders a printable page image. A double-click on a
' grid row builds a record from that row, opens a calculator dialog on it, and writes back
' whatever the dialog leaves in Settings2.Slot27. A toolbar button gates a settings dialog behind
' a condition check and may then apply a scale factor taken from Settings2.Slot28. DrawPage lays
' the controls of _importBatch onto a bitmap, pushes everything below the header band down to make
' room for a variable number of record rows, shows the bitmap in the picture box and starts
' printing. OnPrintPage then copies that same image onto the printed page.
Imports System.Drawing.Printing
Imports AppCore
Imports App.Reporting
Imports App.Calculator
Imports App.Settings
Imports App.Timing3
Imports Dialogs
Imports Services
Imports Timestamps
Imports ReportData

Namespace Sales
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Runs on a double-click in DataGridView1 and edits the record behind the current cell's
        ''' row, not necessarily the row under the mouse.
        ''' </summary>
        Private Sub HandleMouseClick2(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
            Dim record As ReportHeader
            Dim hasCode As Boolean
            Dim editor As CalculatorForm
            Dim changed As Boolean
            Try
                Dim rowIndex As Long = -1

                ' With no current cell there is no row to edit, so nothing happens.
                If GetCurrentCell(GetDataGridView1(Me)) Is Nothing Then Return
                rowIndex = GetCellRowIndex(GetCurrentCell(GetDataGridView1(Me)))
                record = New ReportHeader()
                record = BuildRecord(CInt(rowIndex))
                ' A row whose record has an empty acye opens no dialog at all.
                hasCode = record.acye <> ""
                If hasCode = False Then Return

                ' Slot27 is reset to a blank header before the dialog opens, so only a value
                ' stored while this dialog was open can count as its result.
                Settings2.Slot27 = New ReportHeader()
                editor = New CalculatorForm(record)
                ShowDialogResult(editor)

                ' A non-empty acye after the dialog closes is taken as the edited record and
                ' written back to the same row index. A blank one leaves the grid unchanged.
                changed = CType(Settings2.Slot27, ReportHeader).acye <> ""
                If changed = True Then
                    UpdateRecord(CType(Settings2.Slot27, ReportHeader), CInt(rowIndex))
                End If
            Catch ex As Exception
                ' Any exception from building, editing or updating is shown by its message in a
                ' dialog instead of propagating.
                Dim errorDialog As New TitleDragForm(ex.Message, Localization.ResourceStrings.GetString(4188))
                ShowDialogResult(errorDialog)
            End Try

        End Sub

        ''' <summary>
        ''' Runs on a click of ToolStripButton6.
        ''' </summary>
        Private Sub HandleLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
            Dim settingsDialog As SettingsForm
            Dim confirmed As Boolean
            Dim notice As TitleDragForm
            Dim accepted As Boolean
            Dim hasCounter As Boolean

            ' The check takes a resource string plus the gwk and gwi fields of the settings object
            ' in Slot09. When it fails, a notice is shown and no settings dialog opens.
            confirmed = CheckCondition(Localization.ResourceStrings.GetString(4364), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi)
            If confirmed = False Then
                notice = New TitleDragForm(Localization.ResourceStrings.GetString(4242), Localization.ResourceStrings.GetString(4188))
                ShowDialogResult(notice)
                Return
            End If

            ' The dialog is seeded with the current ComputeWeightedTotal result.
            settingsDialog = New SettingsForm(ComputeWeightedTotal())
            ' Only an OK result goes on. Cancel or closing the dialog ends here.
            accepted = ShowDialogResult(settingsDialog) = Windows.Forms.DialogResult.OK
            If accepted = False Then Return

            ' A zero Counter in Slot28 leaves the scale untouched. Any other value applies that
            ' task's Ratio.
            hasCounter = CType(Settings2.Slot28, StartupTask).Counter <> 0
            If hasCounter = True Then
                ApplyScaleFactor(CType(Settings2.Slot28, StartupTask).Ratio)
            End If
        End Sub

        ''' <summary>
        ''' recordKey selects both the timing values and the record rows drawn into the page.
        ''' </summary>
        Private Sub DrawPage(ByVal recordKey As String)
            Dim headerY As Long = 0
            Dim contentBottom As Long = 0
            Dim lastIndex As Long = 0
            Dim extraHeight As Long = 0
            Dim ownerColumn, deltaColumn, epsilonColumn, zetaColumn As Settings2.ControlInfo
            Dim timing As TimingState
            Dim records() As TimestampRecord
            Dim textFormat As StringFormat
            Dim brush As SolidBrush
            Dim page As Bitmap
            Dim g As Graphics

            ' Controls is read from index 1 upward, so index 0 is never drawn. An upper bound of 0
            ' or less means there is nothing to lay out.
            lastIndex = GetArrayUpperBound(_importBatch.Controls, 1)
            If lastIndex <= 0 Then Exit Sub

            timing = New TimingState()
            records = New TimestampRecord(0) {}
            ' The timing object and the records array created just above are both replaced by what
            ' the key loads. Rows are then read from index 1.
            timing = CType(ProcessHelperValue(recordKey), TimingState)
            ReportDataLoader.LoadRecords(records, recordKey)

            ' Finds the four column controls used by the row loop below by their Label. Each match
            ' also sets headerY to that control's top, so headerY ends as the top of the last
            ' match in index order.
            For i As Long = 1 To lastIndex
                If _importBatch.Controls(CInt(i)).Label = Localization.ResourceStrings.GetString(28274) Then
                    headerY = _importBatch.Controls(CInt(i)).Location.Y
                    ownerColumn = _importBatch.Controls(CInt(i))
                End If
                If _importBatch.Controls(CInt(i)).Label = Localization.ResourceStrings.GetString(49770) Then
                    headerY = _importBatch.Controls(CInt(i)).Location.Y
                    deltaColumn = _importBatch.Controls(CInt(i))
                End If
                If _importBatch.Controls(CInt(i)).Label = Localization.ResourceStrings.GetString(81648) Then
                    headerY = _importBatch.Controls(CInt(i)).Location.Y
                    epsilonColumn = _importBatch.Controls(CInt(i))
                End If
                If _importBatch.Controls(CInt(i)).Label = Localization.ResourceStrings.GetString(81656) Then
                    headerY = _importBatch.Controls(CInt(i)).Location.Y
                    zetaColumn = _importBatch.Controls(CInt(i))
                End If
            Next

            ' contentBottom becomes the lowest bottom edge of any control, that is, the template's
            ' own height.
            For j As Long = 1 To lastIndex
                If _importBatch.Controls(CInt(j)).Location.Y + _importBatch.Controls(CInt(j)).Size.Height > contentBottom Then
                    contentBottom = _importBatch.Controls(CInt(j)).Location.Y + _importBatch.Controls(CInt(j)).Size.Height
                End If
            Next

            ' Each record row takes 20 px, and the template already holds room for one. For
            ' example, an upper bound of 5 adds 5*20-20 = 80 px below the header band.
            extraHeight = GetArrayUpperBound(records, 1) * 20 - 20
            ' The picture box and the bitmap get the same size: template width, and template
            ' height plus the extra rows.
            SetControlSize(GetPictureBox1(Me), New Size(_importBatch.WindowSize.Width, CInt(contentBottom + extraHeight)))
            textFormat = New StringFormat()
            brush = New SolidBrush(GetBlackColor())
            Dim blackPen As New Pen(GetBlackColor())
            ' Text is left-aligned and vertically centred within each control's rectangle.
            SetStringAlignment(textFormat, StringAlignment.Near)
            SetStringLineAlignment(textFormat, StringAlignment.Center)
            page = New Bitmap(_importBatch.WindowSize.Width, CInt(contentBottom + extraHeight))
            g = CType(CreateGraphicsFromImage(page), Graphics)
            ' The whole page is painted white first, so any area not drawn on still prints as
            ' background.
            FillRectangleArea(g, GetWhiteBrush(), New Rectangle(0, 0, _importBatch.WindowSize.Width, CInt(contentBottom + extraHeight)))

            ' A control whose top lies no more than 40 px below headerY belongs to the header band
            ' and keeps its position. Every other control is moved down by extraHeight so it stays
            ' below the grown row area.
            For k As Long = 1 To lastIndex
                If _importBatch.Controls(CInt(k)).Location.Y <= headerY + 40 Then
                    ' The Caption picks the kind of drawing: a line from MinLocation to
                    ' MaxLocation, the control's own Label text, a value chosen by Hint, or the
                    ' control's Icon.
                    Select Case _importBatch.Controls(CInt(k)).Caption
                        Case Localization.ResourceStrings.GetString(37546)
                            ' Lines are placed by their MinLocation rather than Location. A line
                            ' starting below the band has both ends shifted by extraHeight.
                            If _importBatch.Controls(CInt(k)).MinLocation.Y <= headerY + 40 Then
                                Dim borderPen As New Pen(GetBlackColor())
                                DrawLinePoints(g, borderPen, _importBatch.Controls(CInt(k)).MinLocation, _importBatch.Controls(CInt(k)).MaxLocation)
                                borderPen.Dispose()
                            Else
                                Dim borderPen As New Pen(GetBlackColor())
                                DrawLinePoints(g, borderPen, New Point(_importBatch.Controls(CInt(k)).MinLocation.X, CInt(_importBatch.Controls(CInt(k)).MinLocation.Y + extraHeight)), New Point(_importBatch.Controls(CInt(k)).MaxLocation.X, CInt(_importBatch.Controls(CInt(k)).MaxLocation.Y + extraHeight)))
                                borderPen.Dispose()
                            End If
                        Case Localization.ResourceStrings.GetString(37554)
                            Dim labelRect As New Rectangle(_importBatch.Controls(CInt(k)).Location, _importBatch.Controls(CInt(k)).Size)
                            DrawTextString(g, _importBatch.Controls(CInt(k)).Label, _importBatch.Controls(CInt(k)).Font, brush, ToRectangleF(labelRect), textFormat)
                        Case Localization.ResourceStrings.GetString(37590)
                            Dim fieldText As String = ""
                            ' The Hint picks the text source: one of the two print texts in
                            ' Settings2.Values, one of the two quantities on timing, or the
                            ' current time formatted with a resource pattern. Any other Hint
                            ' leaves the text empty.
                            Select Case _importBatch.Controls(CInt(k)).Hint
                                Case Localization.ResourceStrings.GetString(81664)
                                    fieldText = Settings2.Values.PrintText1
                                Case Localization.ResourceStrings.GetString(49770)
                                    fieldText = timing.数量.ToString()
                                Case Localization.ResourceStrings.GetString(81656)
                                    fieldText = timing.配货数量.ToString()
                                Case Localization.ResourceStrings.GetString(81672)
                                    fieldText = Settings2.Values.PrintText2
                                Case Localization.ResourceStrings.GetString(81680)
                                    fieldText = CStr(FormatText(GetCurrentTime(), Localization.ResourceStrings.GetString(4084)))
                            End Select
                            ' Empty text is skipped, so an unmatched Hint or a blank print text
                            ' draws nothing.
                            If fieldText <> "" Then
                                Dim fieldRect As New Rectangle(_importBatch.Controls(CInt(k)).Location, _importBatch.Controls(CInt(k)).Size)
                                DrawTextString(g, fieldText, _importBatch.Controls(CInt(k)).Font, brush, ToRectangleF(fieldRect), textFormat)
                            End If
                        Case Localization.ResourceStrings.GetString(15306)
                            ' An image control without an Icon is left blank.
                            If _importBatch.Controls(CInt(k)).Icon IsNot Nothing Then
                                DrawImageArea(g, _importBatch.Controls(CInt(k)).Icon, New Rectangle(_importBatch.Controls(CInt(k)).Location, _importBatch.Controls(CInt(k)).Size))
                            End If
                    End Select
                Else
                    ' Same drawing as the header branch, except that label, field and image
                    ' rectangles are offset by extraHeight.
                    Select Case _importBatch.Controls(CInt(k)).Caption
                        Case Localization.ResourceStrings.GetString(37546)
                            ' Lines are still judged by MinLocation here, so a line whose start
                            ' lies inside the header band is drawn unshifted even when the
                            ' control's Location lies below it.
                            If _importBatch.Controls(CInt(k)).MinLocation.Y <= headerY + 40 Then
                                Dim borderPen As New Pen(GetBlackColor())
                                DrawLinePoints(g, borderPen, _importBatch.Controls(CInt(k)).MinLocation, _importBatch.Controls(CInt(k)).MaxLocation)
                                borderPen.Dispose()
                            Else
                                Dim borderPen As New Pen(GetBlackColor())
                                DrawLinePoints(g, borderPen, New Point(_importBatch.Controls(CInt(k)).MinLocation.X, CInt(_importBatch.Controls(CInt(k)).MinLocation.Y + extraHeight)), New Point(_importBatch.Controls(CInt(k)).MaxLocation.X, CInt(_importBatch.Controls(CInt(k)).MaxLocation.Y + extraHeight)))
                                borderPen.Dispose()
                            End If
                        Case Localization.ResourceStrings.GetString(37554)
                            Dim labelRect As New Rectangle(New Point(_importBatch.Controls(CInt(k)).Location.X, CInt(_importBatch.Controls(CInt(k)).Location.Y + extraHeight)), _importBatch.Controls(CInt(k)).Size)
                            DrawTextString(g, _importBatch.Controls(CInt(k)).Label, _importBatch.Controls(CInt(k)).Font, brush, ToRectangleF(labelRect), textFormat)
                        Case Localization.ResourceStrings.GetString(37590)
                            Dim fieldText As String = ""
                            Select Case _importBatch.Controls(CInt(k)).Hint
                                Case Localization.ResourceStrings.GetString(81664)
                                    fieldText = Settings2.Values.PrintText1
                                Case Localization.ResourceStrings.GetString(49770)
                                    fieldText = timing.数量.ToString()
                                Case Localization.ResourceStrings.GetString(81656)
                                    fieldText = timing.配货数量.ToString()
                                Case Localization.ResourceStrings.GetString(81672)
                                    fieldText = Settings2.Values.PrintText2
                                Case Localization.ResourceStrings.GetString(81680)
                                    fieldText = CStr(FormatText(GetCurrentTime(), Localization.ResourceStrings.GetString(4084)))
                            End Select
                            If fieldText <> "" Then
                                Dim fieldRect As New Rectangle(New Point(_importBatch.Controls(CInt(k)).Location.X, CInt(_importBatch.Controls(CInt(k)).Location.Y + extraHeight)), _importBatch.Controls(CInt(k)).Size)
                                DrawTextString(g, fieldText, _importBatch.Controls(CInt(k)).Font, brush, ToRectangleF(fieldRect), textFormat)
                            End If
                        Case Localization.ResourceStrings.GetString(15306)
                            If _importBatch.Controls(CInt(k)).Icon IsNot Nothing Then
                                DrawImageArea(g, _importBatch.Controls(CInt(k)).Icon, New Rectangle(New Point(_importBatch.Controls(CInt(k)).Location.X, CInt(_importBatch.Controls(CInt(k)).Location.Y + extraHeight)), _importBatch.Controls(CInt(k)).Size))
                            End If
                    End Select
                End If
            Next

            ' Each record row is drawn under its column control, starting 30 px below the column's
            ' top and moving down 20 px per row. For example, row 3 lands at column Y + 30 + 40 =
            ' Y + 70. Delta is printed with ToString, while Epsilon and Zeta go through
            ' DoubleToText.
            For row As Integer = 1 To GetArrayUpperBound(records, 1)
                Dim ownerRect As New Rectangle(New Point(ownerColumn.Location.X, ownerColumn.Location.Y + 30 + (row - 1) * 20), ownerColumn.Size)
                DrawTextString(g, records(row).Owner, ownerColumn.Font, brush, ToRectangleF(ownerRect), textFormat)
                Dim deltaRect As New Rectangle(New Point(deltaColumn.Location.X, deltaColumn.Location.Y + 30 + (row - 1) * 20), deltaColumn.Size)
                DrawTextString(g, records(row).Delta.ToString(), deltaColumn.Font, brush, ToRectangleF(deltaRect), textFormat)
                Dim epsilonRect As New Rectangle(New Point(epsilonColumn.Location.X, epsilonColumn.Location.Y + 30 + (row - 1) * 20), epsilonColumn.Size)
                DrawTextString(g, DoubleToText(records(row).Epsilon), epsilonColumn.Font, brush, ToRectangleF(epsilonRect), textFormat)
                Dim zetaRect As New Rectangle(New Point(zetaColumn.Location.X, zetaColumn.Location.Y + 30 + (row - 1) * 20), zetaColumn.Size)
                DrawTextString(g, DoubleToText(records(row).Zeta), zetaColumn.Font, brush, ToRectangleF(zetaRect), textFormat)
            Next

            ' The drawing objects are released here. The bitmap is not, because it becomes the
            ' picture box image and is printed from there.
            g.Dispose()
            brush.Dispose()
            blackPen.Dispose()
            textFormat.Dispose()

            ' The image being replaced is disposed only after the swap, and only when it is a
            ' different object, so repeated redraws do not keep old bitmaps alive.
            Dim oldImage As Image = CType(GetPictureImage(GetPictureBox1(Me)), Image)
            SetPictureImage(GetPictureBox1(Me), page)
            If oldImage IsNot Nothing AndAlso oldImage IsNot page Then oldImage.Dispose()
            ' Printing starts right after each redraw, so every DrawPage call sends one print job.
            InitializeReport()
        End Sub

#Region "    打印"
        ''' <summary>
        ''' The printer is set from Settings2.Values.PrinterName on the layout's default page
        ''' settings before printing starts. Any failure shows a fixed resource message rather than
        ''' the exception text.
        ''' </summary>
        Private Sub InitializeReport()
            Try
                SetPrinterName(GetPagePrinterSettings(GetDefaultPageSettings(GetPrinterSettings(BuildDesignerLayoutOf(Me)))), Settings2.Values.PrinterName)
                StartPrinting(BuildDesignerLayoutOf(Me))
            Catch ex As Exception
                Dim errorDialog As New TitleDragForm(Localization.ResourceStrings.GetString(37478), Localization.ResourceStrings.GetString(4188))
                ShowDialogResult(errorDialog)
            End Try

        End Sub

        ''' <summary>
        ''' Copies the picture box image at the page origin, sized to the picture box's width and
        ''' height, so the printout matches what DrawPage rendered. HasMorePages is never set, so
        ''' exactly one page is printed.
        ''' </summary>
        Private Sub OnPrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
            DrawImageRect(GetPrintGraphics(e), GetPictureImage(GetPictureBox1(Me)), 0, 0, GetControlWidth(GetPictureBox1(Me)), GetControlHeight(GetPictureBox1(Me)))
        End Sub

#End Region

    End Class
End Namespace
