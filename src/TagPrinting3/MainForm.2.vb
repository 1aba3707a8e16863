' Event handlers for a Windows Forms dialog that move values between its combo boxes and text
' boxes and a record object. When the background worker finishes, FillListViews refills up to five
' combo boxes from cached arrays, each list starting with a blank entry. BuildRecord and
' ApplyRecord map the same controls to and from an OrderRecord. Combo box 9 and a tree-view combo
' share the _nodeClickPending flag, which is set on mouse down and consumed on mouse up. Radio
' buttons 1 to 3 decide whether text box 4 comes from GetConfigValue, is rebuilt by
' BuildDisplayText after related edits, or is left editable.
Namespace TagPrinting3
    Partial Friend Class MainForm
        Inherits Form

        ''' <summary>
        ''' True only between a mouse down on combo box 9 and the matching mouse up. The drop-down
        ''' closing or a tree node action clears it, so a mouse up after either of those does not
        ''' move focus to the tree-view combo.
        ''' </summary>
        Private _nodeClickPending As Boolean

        ''' <summary>
        ''' Runs when BackgroundWorker1 completes. Each of the five blocks has its own cached flag,
        ''' so a combo box whose flag is false keeps its current items. A refilled list gets a blank
        ''' first item and then every element of the matching cached array, so an array of 3 values
        ''' gives 4 items. Each cached value must cast to an Object array.
        ''' </summary>
        Private Sub FillListViews(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            If Me._cachedFlagTwo Then
                ClearComboItems(GetComboItems(GetComboBox1(Me)))
                ' The blank first item leaves an empty choice ahead of the cached values.
                AddComboItem(GetComboItems(GetComboBox1(Me)), "")
                Dim i As Integer
                ' Length - 1 is the upper bound, so an empty array skips the loop and leaves only
                ' the blank item.
                For i = 0 To CType(Me._cachedValueOne, Array).Length - 1
                    AddComboItem(GetComboItems(GetComboBox1(Me)), CType(Me._cachedValueOne, Object())(i))
                Next i
            End If
            If Me._cachedFlagFour Then
                ClearComboItems(GetComboItems(GetComboBoxThree(Me)))
                AddComboItem(GetComboItems(GetComboBoxThree(Me)), "")
                Dim i As Integer
                For i = 0 To CType(Me._cachedValueThree, Array).Length - 1
                    AddComboItem(GetComboItems(GetComboBoxThree(Me)), CType(Me._cachedValueThree, Object())(i))
                Next i
            End If
            If Me._cachedFlagSix Then
                ClearComboItems(GetComboItems(GetComboBoxTwo(Me)))
                AddComboItem(GetComboItems(GetComboBoxTwo(Me)), "")
                Dim i As Integer
                For i = 0 To CType(Me._cachedValueFive, Array).Length - 1
                    AddComboItem(GetComboItems(GetComboBoxTwo(Me)), CType(Me._cachedValueFive, Object())(i))
                Next i
            End If
            If Me._cachedFlagSeven Then
                ClearComboItems(GetComboItems(GetComboBoxFour(Me)))
                AddComboItem(GetComboItems(GetComboBoxFour(Me)), "")
                Dim i As Integer
                For i = 0 To CType(Me._cachedValueSix, Array).Length - 1
                    AddComboItem(GetComboItems(GetComboBoxFour(Me)), CType(Me._cachedValueSix, Object())(i))
                Next i
            End If
            If Me._cachedFlagEight Then
                ClearComboItems(GetComboItems(GetComboBoxFive(Me)))
                AddComboItem(GetComboItems(GetComboBoxFive(Me)), "")
                Dim i As Integer
                For i = 0 To CType(Me._cachedValueSeven, Array).Length - 1
                    AddComboItem(GetComboItems(GetComboBoxFive(Me)), CType(Me._cachedValueSeven, Object())(i))
                Next i
            End If
        End Sub

        ''' <summary>
        ''' Copies the form into a new OrderRecord. Three text boxes and six combo boxes are copied
        ''' as text, and text boxes 13 to 16 go through ParseNumber. Combo box 1 feeds Subtitle
        ''' here, but ApplyRecord never writes Subtitle back, so a round trip leaves combo box 1 as
        ''' it was.
        ''' </summary>
        Private Function BuildRecord() As ge.OrderRecord
            Dim record As ge.OrderRecord = New ge.OrderRecord()
            record.Header = GetTextBoxText(GetTextBoxOne(Me))
            record.Suffix = GetTextBoxText(GetTextBoxTwo(Me))
            record.Prefix = GetTextBoxText(GetTextBoxFour(Me))
            record.Subtitle = GetComboText(GetComboBox1(Me))
            record.Tag = GetComboText(GetComboBoxThree(Me))
            record.Footer = GetComboText(GetComboBoxNine(Me))
            record.Alias = GetComboText(GetComboBoxTwo(Me))
            record.Description = GetComboText(GetComboBoxFour(Me))
            record.Message = GetComboText(GetComboBoxFive(Me))
            record.Comment = GetComboText(GetComboBoxSix(Me))
            ' Offset comes from text box 15, which UpdateArea fills with Scale times Weight while
            ' that box parses as zero.
            record.Scale = ParseNumber(GetTextBoxText(GetTextBoxThirteen(Me)))
            record.Weight = ParseNumber(GetTextBoxText(GetTextBoxFourteen(Me)))
            record.Offset = ParseNumber(GetTextBoxText(GetTextBoxFifteen(Me)))
            record.Rate = ParseNumber(GetTextBoxText(GetTextBoxSixteen(Me)))
            Return record
        End Function

        ''' <summary>
        ''' Reverses BuildRecord for every field except Subtitle, and turns the numeric fields back
        ''' into text with NumberToString. If the setters raise TextChanged, the handlers below run
        ''' during this method. With radio button 2 checked, writing combo box 2 can overwrite the
        ''' Prefix just placed in text box 4. Writing combo box 9 can also reload combo box 6
        ''' through LoadEntries before Comment is set.
        ''' </summary>
        Private Sub ApplyRecord(ByVal record As ge.OrderRecord)
            SetTextBoxText(GetTextBoxOne(Me), record.Header)
            SetTextBoxText(GetTextBoxTwo(Me), record.Suffix)
            SetTextBoxText(GetTextBoxFour(Me), record.Prefix)
            SetComboText(GetComboBoxThree(Me), record.Tag)
            SetComboText(GetComboBoxNine(Me), record.Footer)
            SetComboText(GetComboBoxTwo(Me), record.Alias)
            SetComboText(GetComboBoxFour(Me), record.Description)
            SetComboText(GetComboBoxFive(Me), record.Message)
            SetComboText(GetComboBoxSix(Me), record.Comment)
            SetTextBoxText(GetTextBoxThirteen(Me), NumberToString(record.Scale))
            SetTextBoxText(GetTextBoxFourteen(Me), NumberToString(record.Weight))
            SetTextBoxText(GetTextBoxFifteen(Me), NumberToString(record.Offset))
            SetTextBoxText(GetTextBoxSixteen(Me), NumberToString(record.Rate))
        End Sub

        ''' <summary>
        ''' Despite its name, this handles MouseDown. It sets the flag that HandleMouseDown checks
        ''' on the next mouse up.
        ''' </summary>
        Private Sub MarkBusy(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyComboBox9.MouseDown
            Me._nodeClickPending = True
        End Sub

        ''' <summary>
        ''' Handles MouseUp. Only while the flag is set does it close combo box 9's drop-down, focus
        ''' the tree-view combo and refresh it. Clearing the flag last makes this run once per
        ''' click.
        ''' </summary>
        Private Sub HandleMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyComboBox9.MouseUp
            If Me._nodeClickPending Then
                SetComboDroppedDown(GetComboBoxNine(Me), False)
                FocusControl(GetTreeViewComboBoxOne(Me))
                RefreshListItem(GetTreeViewComboBoxOne(Me))
                Me._nodeClickPending = False
            End If
        End Sub

        ''' <summary>
        ''' Closing the drop-down cancels a pending click, so a later mouse up does not take focus
        ''' away.
        ''' </summary>
        Private Sub ClearBusy(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyComboBox9.DropDownClosed
            Me._nodeClickPending = False
        End Sub

        ''' <summary>
        ''' When the tree-view combo reports a node action, its text is copied into combo box 9 and
        ''' focus returns there. Clearing the flag first stops a stray mouse up from sending focus
        ''' straight back to the tree.
        ''' </summary>
        Private Sub SyncTreeSelection(ByVal node As System.Windows.Forms.TreeNode) Handles TreeViewComboBox1.NodeAction
            Me._nodeClickPending = False
            SetComboText(GetComboBoxNine(Me), GetListItemText(GetTreeViewComboBoxOne(Me)))
            FocusControl(GetComboBoxNine(Me))
        End Sub

        ''' <summary>
        ''' Shows another form modally with a localized string, then rebuilds the tree nodes once
        ''' ShowFormDialog returns.
        ''' </summary>
        Private Sub ShowDetailsOnMouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton3.MouseClick
            Dim dialog As ClientUi.MainForm = New ClientUi.MainForm(Localization.ResourceStrings.GetString(28888))
            ShowFormDialog(dialog)
            BuildTreeNodes()
        End Sub

        ''' <summary>
        ''' Refills combo box 6 from the entry looked up for combo box 9's text. When Notes is
        ''' empty, the cached _cachedValueEight is used, but only while _isBusy is set; otherwise
        ''' combo box 6 keeps its items. When Notes is not empty, it is converted to
        ''' ConnectionSettings and DatabaseName is split on '|', so "a|b" gives a blank item
        ''' followed by "a" and "b". An empty DatabaseName leaves the list unchanged.
        ''' </summary>
        Private Sub LoadEntries(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyComboBox9.TextChanged
            Dim record As App.Entities.Record = New App.Entities.Record()
            record = CType(LookupItemIndex(GetComboText(GetComboBoxNine(Me))), App.Entities.Record)
            If CompareStrings(record.Notes, "", False) = 0 Then
                If Me._isBusy Then
                    ClearComboItems(GetComboItems(GetComboBoxSix(Me)))
                    AddComboItem(GetComboItems(GetComboBoxSix(Me)), "")
                    Dim i As Integer
                    For i = 0 To CType(Me._cachedValueEight, Array).Length - 1
                        Dim parts As String() = New String(0) {}
                        ' Each cached element is trimmed and split on '|', so one element can add
                        ' several items.
                        parts = CType(SplitText(TrimText(CType(Me._cachedValueEight, Object())(i)), New Char() {"|"c}), String())
                        ' An exception while adding one element's pieces is swallowed, and the
                        ' outer loop moves on to the next element.
                        Try
                            Dim j As Integer
                            For j = 0 To parts.Length - 1
                                AddComboItem(GetComboItems(GetComboBoxSix(Me)), parts(j))
                            Next j
                        Catch ex As Exception
                        End Try
                    Next i
                End If
                ' Returning here keeps the connection-settings path below from running for entries
                ' without notes.
                Return
            End If
            Dim settings As App.Config.ConnectionSettings = New App.Config.ConnectionSettings()
            settings = CType(FormatValue(record.Notes), App.Config.ConnectionSettings)
            If CompareStrings(settings.DatabaseName, "", False) <> 0 Then
                ClearComboItems(GetComboItems(GetComboBoxSix(Me)))
                AddComboItem(GetComboItems(GetComboBoxSix(Me)), "")
                Dim items As String() = New String(0) {}
                items = CType(SplitText(TrimText(settings.DatabaseName), New Char() {"|"c}), String())
                Try
                    Dim k As Integer
                    For k = 0 To items.Length - 1
                        AddComboItem(GetComboItems(GetComboBoxSix(Me)), items(k))
                    Next k
                Catch ex As Exception
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Refills text box 4 from GetConfigValue, but only if the click leaves radio button 1
        ''' checked.
        ''' </summary>
        Private Sub UpdateStatus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
            If IsRadioChecked(GetRadioButtonOne(Me)) Then
                SetTextBoxText(GetTextBoxFour(Me), GetConfigValue())
            End If
        End Sub

        ''' <summary>
        ''' Rebuilds text box 4 at once. While this button stays checked, the TextChanged handlers
        ''' below keep the text current.
        ''' </summary>
        Private Sub UpdateTitle(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
            If IsRadioChecked(GetRadioButtonTwo(Me)) Then
                SetTextBoxText(GetTextBoxFour(Me), BuildDisplayText())
            End If
        End Sub

        ''' <summary>
        ''' CheckedChanged fires both when the button is checked and when it is unchecked. Text box
        ''' 4 is therefore editable only while radio button 3 is checked and becomes read-only again
        ''' when it is left.
        ''' </summary>
        Private Sub ToggleEnabled(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
            If IsRadioChecked(GetRadioButtonThree(Me)) Then
                SetTextBoxReadOnly(GetTextBoxFour(Me), False)
                Return
            End If
            SetTextBoxReadOnly(GetTextBoxFour(Me), True)
        End Sub

        ''' <summary>
        ''' Text box 1 and combo boxes 2, 5 and 6 are the four inputs BuildDisplayText reads. A
        ''' change to any of them rebuilds text box 4 while radio button 2 is checked.
        ''' </summary>
        Private Sub UpdateSummary(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyTextBox1.TextChanged
            If IsRadioChecked(GetRadioButtonTwo(Me)) Then
                SetTextBoxText(GetTextBoxFour(Me), BuildDisplayText())
            End If
        End Sub

        Private Sub UpdateDetail(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyComboBox2.TextChanged
            If IsRadioChecked(GetRadioButtonTwo(Me)) Then
                SetTextBoxText(GetTextBoxFour(Me), BuildDisplayText())
            End If
        End Sub

        Private Sub UpdateTotals(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyComboBox5.TextChanged
            If IsRadioChecked(GetRadioButtonTwo(Me)) Then
                SetTextBoxText(GetTextBoxFour(Me), BuildDisplayText())
            End If
        End Sub

        Private Sub UpdateLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyComboBox6.TextChanged
            If IsRadioChecked(GetRadioButtonTwo(Me)) Then
                SetTextBoxText(GetTextBoxFour(Me), BuildDisplayText())
            End If
        End Sub

        ''' <summary>
        ''' Resolves an object from each of combo boxes 2, 5 and 6, then uses ConcatFour to join
        ''' text box 1 with a state's Description, a page's Url and an account's Email. The
        ''' resolvers' results must cast to those three types. The new objects created on the first
        ''' lines are replaced before use.
        ''' </summary>
        Private Function BuildDisplayText() As String
            Dim state As App.Models3.RecordState = New App.Models3.RecordState()
            Dim page As App.Storage.PageRecord = New App.Storage.PageRecord()
            Dim account As App.Models.AccountRecord = New App.Models.AccountRecord()
            state = CType(ResolveEntry(GetComboText(GetComboBoxTwo(Me))), App.Models3.RecordState)
            page = CType(ResolveObject(GetComboText(GetComboBoxFive(Me))), App.Storage.PageRecord)
            account = CType(ProvideValue(GetComboText(GetComboBoxSix(Me))), App.Models.AccountRecord)
            Return DirectCast(ConcatFour(GetTextBoxText(GetTextBoxOne(Me)), state.Description, page.Url, account.Email), String)
        End Function

        ''' <summary>
        ''' Sets text box 15 to text box 13 times text box 14, but only while text box 15 parses to
        ''' zero, so a value already there is kept. With 4 and 3 it writes 12. Because 15 is then
        ''' non-zero, later edits to 13 or 14 no longer change it.
        ''' </summary>
        Private Sub UpdateArea(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyTextBox13.TextChanged, MyTextBox14.TextChanged
            If ParseNumber(GetTextBoxText(GetTextBoxFifteen(Me))) <> 0 Then
                Return
            End If
            SetTextBoxText(GetTextBoxFifteen(Me), (ParseNumber(GetTextBoxText(GetTextBoxThirteen(Me))) * ParseNumber(GetTextBoxText(GetTextBoxFourteen(Me)))).ToString)
        End Sub

        ''' <summary>
        ''' Unchecking check box 2 while radio button 1 is checked reloads text box 4 from
        ''' GetConfigValue. And is not short-circuiting, so both checks always run.
        ''' </summary>
        Private Sub UpdateValidity(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
            If Not IsCheckBoxChecked(GetCheckBoxTwo(Me)) And IsRadioChecked(GetRadioButtonOne(Me)) Then
                SetTextBoxText(GetTextBoxFour(Me), GetConfigValue())
            End If
        End Sub
    End Class
End Namespace
