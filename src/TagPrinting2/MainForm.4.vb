' Keeps the tag-printing form's combo boxes and text boxes in step with one another and with a
' TimingState settings object. A background worker fills five lists, and its completion handler
' loads them into combo boxes. A flag set and cleared by MyComboBox9's dropdown events swaps the
' plain dropdown for a tree view whose chosen node writes back into MyComboBox9. Changing that
' text refills MyComboBox6's choices. The three radio buttons decide how MyTextBox4 is filled and
' whether it can be edited.
Imports System.ComponentModel
Imports App.Config
Imports App.Entities
Imports App.Models
Imports App.Models3
Imports App.Storage
Imports Scheduling

Namespace TagPrinting2
    Partial Friend Class MainForm
        Inherits Form

        ''' <summary>
        ''' Raised when BackgroundWorker1 finishes, so the lists the worker built are copied into
        ''' the combo boxes here rather than on the worker. Each of the five lists is rebuilt only
        ''' when its flag is set, and then its array must be non-null. Each rebuilt list starts with
        ''' an empty entry so a blank choice stays available.
        ''' </summary>
        Private Sub OnWorkerCompleted(ByVal sender As System.Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            If _isPageCached Then
                MyComboBox1.Items.Clear()
                MyComboBox1.Items.Add("")
                For i As Integer = 0 To DirectCast(_lineItems, Array).Length - 1
                    MyComboBox1.Items.Add(DirectCast(_lineItems, Object())(i))
                Next
            End If

            If _isLocked Then
                MyComboBox3.Items.Clear()
                MyComboBox3.Items.Add("")
                For i As Integer = 0 To DirectCast(_pageItems, Array).Length - 1
                    MyComboBox3.Items.Add(DirectCast(_pageItems, Object())(i))
                Next
            End If

            If _hasSortKey Then
                MyComboBox2.Items.Clear()
                MyComboBox2.Items.Add("")
                For i As Integer = 0 To DirectCast(_columnItems, Array).Length - 1
                    MyComboBox2.Items.Add(DirectCast(_columnItems, Object())(i))
                Next
            End If

            If _hasChanges Then
                MyComboBox4.Items.Clear()
                MyComboBox4.Items.Add("")
                For i As Integer = 0 To DirectCast(_gridState, Array).Length - 1
                    MyComboBox4.Items.Add(DirectCast(_gridState, Object())(i))
                Next
            End If

            ' The last block exits early instead of nesting, so any step added after it runs only
            ' when _hasSettingsSnapshot is set.
            If Not _hasSettingsSnapshot Then
                Return
            End If
            MyComboBox5.Items.Clear()
            MyComboBox5.Items.Add("")
            For i As Integer = 0 To DirectCast(_itemValues, Array).Length - 1
                MyComboBox5.Items.Add(DirectCast(_itemValues, Object())(i))
            Next
        End Sub

        ''' <summary>
        ''' Reads the current form values into a new TimingState; the four numeric boxes go through
        ''' ParseNumber. Offset is stored as the negation of MyTextBox15's number, so an entry of 5
        ''' becomes -5.
        ''' </summary>
        Private Function CollectSettings() As TimingState
            Dim settings As New TimingState()
            settings.Header = MyTextBox1.Text
            settings.Suffix = MyTextBox2.Text
            settings.Prefix = MyTextBox4.Text
            settings.Subtitle = MyComboBox1.Text
            settings.Tag = MyComboBox3.Text
            settings.Footer = MyComboBox9.Text
            settings.Alias = MyComboBox2.Text
            settings.Description = MyComboBox4.Text
            settings.Message = MyComboBox5.Text
            settings.Comment = MyComboBox6.Text
            settings.Scale = ParseNumber(MyTextBox13.Text)
            settings.Weight = ParseNumber(MyTextBox14.Text)
            settings.Offset = -ParseNumber(MyTextBox15.Text)
            settings.Rate = ParseNumber(MyTextBox16.Text)
            Return settings
        End Function

        ''' <summary>
        ''' Pushes a TimingState back into the controls. Setting MyComboBox9 raises LoadItems, which
        ''' refills MyComboBox6's list before MyComboBox6.Text is assigned below. While RadioButton2
        ''' is checked, the later combo-box assignments also rebuild MyTextBox4 and replace the
        ''' Prefix just written.
        ''' </summary>
        Private Sub ApplySettings(ByVal settings As TimingState)
            MyTextBox1.Text = settings.Header
            MyTextBox2.Text = settings.Suffix
            MyTextBox4.Text = settings.Prefix
            MyComboBox3.Text = settings.Tag
            MyComboBox9.Text = settings.Footer
            MyComboBox2.Text = settings.Alias
            MyComboBox4.Text = settings.Description
            MyComboBox5.Text = settings.Message
            MyComboBox6.Text = settings.Comment
            MyTextBox13.Text = NumberToText(settings.Scale)
            MyTextBox14.Text = NumberToText(settings.Weight)
            MyTextBox15.Text = NumberToText(settings.Offset)
            MyTextBox16.Text = NumberToText(settings.Rate)
        End Sub

        ''' <summary>
        ''' Marks that MyComboBox9's list is opening, so the following mouse-up can replace it with
        ''' the tree view.
        ''' </summary>
        Private Sub BeginDrag(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyComboBox9.DropDown
            _isDragging = True
        End Sub

        ''' <summary>
        ''' Acts only between DropDown and DropDownClosed: it closes the native list, moves focus to
        ''' TreeViewComboBox1 and refreshes it, then clears the flag so later clicks do nothing.
        ''' </summary>
        Private Sub OnMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyComboBox9.MouseUp
            If _isDragging Then
                MyComboBox9.DroppedDown = False
                TreeViewComboBox1.Focus()
                RefreshItem(TreeViewComboBox1)
                _isDragging = False
            End If
        End Sub

        Private Sub EndDrag(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyComboBox9.DropDownClosed
            _isDragging = False
        End Sub

        ''' <summary>
        ''' Copies the chosen node's text into MyComboBox9, which raises TextChanged and so
        ''' LoadItems, then returns focus to the combo box.
        ''' </summary>
        Private Sub SelectTreeNode(ByVal node As System.Windows.Forms.TreeNode) Handles TreeViewComboBox1.NodeAction
            _isDragging = False
            MyComboBox9.Text = GetItemText(TreeViewComboBox1)
            MyComboBox9.Focus()
        End Sub

        Private Sub OnMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton3.MouseClick
            ' ShowDialog blocks until the dialog closes, so the tree is rebuilt afterwards and
            ' reflects any changes made in it.
            Dim dialog As New ClientUi.MainForm(Localization.ResourceStrings.GetString(28888))
            dialog.ShowDialog()
            BuildTreeNodes()
        End Sub

        ''' <summary>
        ''' Finds the record for MyComboBox9's text and refills MyComboBox6 from one of two sources,
        ''' each split on '|'. For example, " a|b " yields the entries "", "a", "b".
        ''' </summary>
        Private Sub LoadItems(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyComboBox9.TextChanged
            Dim record As New Record()
            record = CType(GetIndexValue(MyComboBox9.Text), Record)
            ' VB string comparison treats Nothing as equal to "", so a missing Notes value also
            ' takes this branch. That branch uses _dataSource, but only when _checkOnLoad is set.
            If record.Notes = "" Then
                If _checkOnLoad Then
                    MyComboBox6.Items.Clear()
                    MyComboBox6.Items.Add("")
                    For i As Integer = 0 To DirectCast(_dataSource, Array).Length - 1
                        Dim parts(0) As String
                        parts = CStr(DirectCast(_dataSource, Object())(i)).Trim().Split("|"c)
                        Try
                            For j As Integer = 0 To parts.Length - 1
                                MyComboBox6.Items.Add(parts(j))
                            Next
                        Catch ex As Exception
                        End Try
                    Next
                End If
            Else
                Dim settings As New ConnectionSettings()
                settings = CType(GetLookupValue(record.Notes), ConnectionSettings)
                ' When DatabaseName is empty, MyComboBox6 keeps its previous items.
                If settings.DatabaseName <> "" Then
                    MyComboBox6.Items.Clear()
                    MyComboBox6.Items.Add("")
                    Dim parts(0) As String
                    parts = settings.DatabaseName.Trim().Split("|"c)
                    Try
                        For j As Integer = 0 To parts.Length - 1
                            MyComboBox6.Items.Add(parts(j))
                        Next
                    Catch ex As Exception
                    End Try
                End If
            End If
        End Sub

        ''' <summary>
        ''' Handles Click rather than CheckedChanged, so clicking an already-checked RadioButton1
        ''' still reloads MyTextBox4.
        ''' </summary>
        Private Sub UpdateOutput(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
            If RadioButton1.Checked Then
                MyTextBox4.Text = GetCbValue()
            End If
        End Sub

        Private Sub UpdateSummary(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
            If RadioButton2.Checked Then
                MyTextBox4.Text = BuildSummaryText()
            End If
        End Sub

        ''' <summary>
        ''' CheckedChanged also fires when RadioButton3 loses its check to another radio button,
        ''' which makes MyTextBox4 read-only again.
        ''' </summary>
        Private Sub SetPanelVisible(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
            If RadioButton3.Checked Then
                MyTextBox4.ReadOnly = False
            Else
                MyTextBox4.ReadOnly = True
            End If
        End Sub

        ''' <summary>
        ''' MyTextBox1, MyComboBox2, MyComboBox5 and MyComboBox6 are the four inputs
        ''' BuildSummaryText reads. While RadioButton2 is checked, a change to any of them
        ''' regenerates MyTextBox4.
        ''' </summary>
        Private Sub RefreshTotals(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyTextBox1.TextChanged
            If RadioButton2.Checked Then
                MyTextBox4.Text = BuildSummaryText()
            End If
        End Sub

        ''' <summary>
        ''' On entering MyTextBox15, a zero value is replaced by the product of MyTextBox13 and
        ''' MyTextBox14. For example, 3 and 4 give "12", which CollectSettings later stores as an
        ''' Offset of -12.
        ''' </summary>
        Private Sub UpdateProduct(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyTextBox15.Enter
            If ParseNumber(MyTextBox15.Text) = 0 Then
                MyTextBox15.Text = (ParseNumber(MyTextBox13.Text) * ParseNumber(MyTextBox14.Text)).ToString()
            End If
        End Sub

        Private Sub RefreshStatusText(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
            ' Unchecking CheckBox2 reloads MyTextBox4 from GetCbValue, but only while RadioButton1
            ' is checked.
            If Not CheckBox2.Checked And RadioButton1.Checked Then
                MyTextBox4.Text = GetCbValue()
            End If
        End Sub

        Private Sub RefreshSummaryLine(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyComboBox2.TextChanged
            If RadioButton2.Checked Then
                MyTextBox4.Text = BuildSummaryText()
            End If
        End Sub

        Private Sub RefreshTotalLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyComboBox5.TextChanged
            If RadioButton2.Checked Then
                MyTextBox4.Text = BuildSummaryText()
            End If
        End Sub

        Private Sub RefreshCounts(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyComboBox6.TextChanged
            If RadioButton2.Checked Then
                MyTextBox4.Text = BuildSummaryText()
            End If
        End Sub

        ''' <summary>
        ''' Looks up three records from the texts of MyComboBox2, MyComboBox5 and MyComboBox6.
        ''' ConcatFour then joins MyTextBox1's text with their Description, Url and Email, in that
        ''' order. The objects created with New are replaced by the lookup results.
        ''' </summary>
        Private Function BuildSummaryText() As String
            Dim state As New RecordState()
            Dim page As New PageRecord()
            Dim account As New AccountRecord()
            state = CType(GetBuValue(MyComboBox2.Text), RecordState)
            page = CType(GetCgValue(MyComboBox5.Text), PageRecord)
            account = CType(GetBmValue(MyComboBox6.Text), AccountRecord)
            Dim result As String = DirectCast(ConcatFour(MyTextBox1.Text, state.Description, page.Url, account.Email), String)
            Return result
        End Function

    End Class
End Namespace
