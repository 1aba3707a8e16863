Imports AppCore
Imports App.Timing
Imports Dialogs
Imports bi
Imports ho

Namespace App.Forms
Partial Friend Class DataEntryForm
    Inherits System.Windows.Forms.Form

    Private Sub OnOpenFileClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        ' Permission is checked before any file dialog opens.
        Dim 有权限 As Boolean = HasPermission(ResourceStrings.GetString(4256), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi)
        If Not 有权限 Then
            Dim 权限提示 As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            权限提示.ShowDialog()
            权限提示.Dispose()
            Return
        End If

        Dim 打开对话框 As New OpenFileDialog
        打开对话框.Filter = ResourceStrings.GetString(25360)
        打开对话框.FilterIndex = 2
        打开对话框.RestoreDirectory = True
        If 打开对话框.ShowDialog() = DialogResult.OK Then
            If LoadFileIntoGrid(Me.DataGridView2, 打开对话框.FileName) Then
                ' The grid is already filled here, even when the header check then rejects the
                ' file.
                If LoadOptionFlags() Then
                    SetSettingLong(Me.MyProgress1, 1L)
                    SetSettingKey(Me.MyProgress1, ResourceStrings.GetString(25414))
                    Me.MyProgress1.BringToFront()
                    Me.MyProgress1.Visible = True
                    Dim 导入数 As Long = 0
                    For I As Integer = 0 To Me.DataGridView2.RowCount - 1
                        ' Lets the progress control repaint and the form respond while rows are
                        ' saved.
                        Application.DoEvents()
                        Dim 记录 As New SessionState
                        记录 = ReadRecord(I)
                        If 记录.Title <> "" Then
                            SetSettingLabel(Me.MyProgress1, ResourceStrings.GetString(25436) & 记录.Title)
                            ' A row is skipped when either its code or its name is already on
                            ' file. Both checks always run because And does not short-circuit.
                            If Not TitleExists(记录.Title) And Not CaptionExists(记录.Caption) Then
                                If InsertSettings(记录) Then
                                    导入数 = 导入数 + 1
                                End If
                            End If
                        End If
                    Next
                    Me.MyProgress1.Visible = False
                    ' The count covers only rows that were actually saved. Duplicates, rows
                    ' without a code and failed saves are not counted.
                    Dim 完成提示 As New TitleDragForm(ResourceStrings.GetString(25446) & 导入数.ToString() & ResourceStrings.GetString(25460), ResourceStrings.GetString(4188))
                    完成提示.ShowDialog()
                    完成提示.Dispose()
                Else
                    Dim 格式提示 As New TitleDragForm(ResourceStrings.GetString(25474), ResourceStrings.GetString(4188))
                    格式提示.ShowDialog()
                    格式提示.Dispose()
                End If
            End If
        End If
        打开对话框.Dispose()
    End Sub

    Private Function LoadOptionFlags() As Boolean
        Dim 结果 As Boolean = False
        Try
            Dim 末列 As Long = Me.DataGridView2.ColumnCount - 1
            ' Headers are checked by position 0 to 9, matching the cell indexes ReadRecord uses.
            ' Columns beyond the tenth are ignored. With fewer than ten columns, Columns(n) throws
            ' and the check returns False.
            If Me.DataGridView2.Columns(0).HeaderText = ResourceStrings.GetString(25488) Then
                If Me.DataGridView2.Columns(1).HeaderText = ResourceStrings.GetString(25496) Then
                    If Me.DataGridView2.Columns(2).HeaderText = ResourceStrings.GetString(15654) Then
                        If Me.DataGridView2.Columns(3).HeaderText = ResourceStrings.GetString(25504) Then
                            If Me.DataGridView2.Columns(4).HeaderText = ResourceStrings.GetString(24456) Then
                                If Me.DataGridView2.Columns(5).HeaderText = ResourceStrings.GetString(24444) Then
                                    If Me.DataGridView2.Columns(6).HeaderText = ResourceStrings.GetString(24432) Then
                                        If Me.DataGridView2.Columns(7).HeaderText = ResourceStrings.GetString(24352) Then
                                            If Me.DataGridView2.Columns(8).HeaderText = ResourceStrings.GetString(24316) Then
                                                If Me.DataGridView2.Columns(9).HeaderText = ResourceStrings.GetString(24268) Then
                                                    结果 = True
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As System.Exception
            结果 = False
        End Try
        Return 结果
    End Function

    ''' <summary>
    ''' Maps grid cells 0 to 9 of one row onto a record. Val turns non-numeric text into 0.
    ''' </summary>
    Private Function ReadRecord(ByVal 行号 As Integer) As SessionState
        Dim 记录 As New SessionState
        Try
            记录.Title = CStr(Me.DataGridView2.Rows(行号).Cells(0).Value)
            记录.Label = CStr(Me.DataGridView2.Rows(行号).Cells(1).Value)
            记录.Caption = CStr(Me.DataGridView2.Rows(行号).Cells(2).Value)
            记录.Note = CStr(Me.DataGridView2.Rows(行号).Cells(3).Value)
            记录.Scale = Val(Me.DataGridView2.Rows(行号).Cells(4).Value)
            ' An unreadable date does not reject the row; it falls back to the current time,
            ' formatted with the same pattern.
            Try
                记录.StartedAt = CDate(Format(Me.DataGridView2.Rows(行号).Cells(5).Value, ResourceStrings.GetString(4084)))
            Catch ex As System.Exception
                记录.StartedAt = CDate(Format(Now, ResourceStrings.GetString(4084)))
            End Try
            Try
                记录.UpdatedAt = CDate(Format(Me.DataGridView2.Rows(行号).Cells(6).Value, ResourceStrings.GetString(4084)))
            Catch ex As System.Exception
                记录.UpdatedAt = CDate(Format(Now, ResourceStrings.GetString(4084)))
            End Try
            记录.Delta = Val(Me.DataGridView2.Rows(行号).Cells(7).Value)
            记录.Weight = Val(Me.DataGridView2.Rows(行号).Cells(8).Value)
            记录.Tag = CStr(Me.DataGridView2.Rows(行号).Cells(9).Value)
            Return 记录
        Catch ex As System.Exception
            Return 记录
        End Try
    End Function

End Class
End Namespace
