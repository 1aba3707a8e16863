' Exports tabular data from WinForms grids or DataTables to Excel workbooks through NPOI, and
' reads the first sheet of a workbook back into a DataTable. The prompt methods check that data
' exists, ask for a path with a SaveFileDialog, and accept only two localized extension strings
' before calling WriteTableToXls. That method builds one HSSF workbook in memory and hands the
' bytes to WriteBytesToFile, or passes larger tables to WriteTimeSeriesXls, which splits them
' across several files. Reading picks the XSSF or HSSF reader from the file extension and reports
' success through a ByRef flag, returning Nothing on failure.
Imports System.IO
Imports Dialogs
Imports Localization

Namespace DataExport
''' <summary>
''' Every member is Shared and keeps no state, so calls may come in any order; grids and tables
''' arrive as Object and are cast with CType, which throws if the runtime type differs.
''' </summary>
Class DataExporter
    ''' <summary>
    ''' 将Datagridview内的数据导出到Excel
    ''' </summary>
    ''' <param name="grdList">需要导出数据的DataGridView</param>
    Public Shared Function ExportGridToFile(ByVal grdList As Object, Optional ByVal sTitle As String = "导出数据") As Boolean
        Dim ReturnValue As Boolean = False '返回值
        Dim tableSource As DataTable = New DataTable
        Dim saveFileDialogXls As New SaveFileDialog '打开文件
        ' The grid must be bound directly to a DataTable; any other DataSource type makes this
        ' cast throw before any check runs.
        tableSource = CType(CType(grdList, DataGridView).DataSource, DataTable)

        ' An unbound or empty grid shows a message and returns False without opening the save
        ' dialog.
        If tableSource Is Nothing OrElse tableSource.Rows.Count <= 0 Then
            Dim tips As New TitleDragForm(ResourceStrings.agff(7134), ResourceStrings.agff(4188))
            tips.ShowDialog()
            Return False
        End If

        Dim savePath As String = ""
        saveFileDialogXls.RestoreDirectory = True
        saveFileDialogXls.AddExtension = True
        saveFileDialogXls.DefaultExt = ResourceStrings.agff(7158)
        saveFileDialogXls.Filter = ResourceStrings.agff(7168)
        saveFileDialogXls.Title = ResourceStrings.agff(7212)
        saveFileDialogXls.FileName = sTitle
        ' If the dialog is cancelled, savePath stays empty, and the extension check below then
        ' returns False.
        If saveFileDialogXls.ShowDialog() = DialogResult.OK Then
            savePath = saveFileDialogXls.FileName
        End If

        ' The last four characters are compared with two localized strings; any other ending
        ' returns False and writes nothing.
        Dim fileExt As String = Right(savePath, 4)
        If fileExt = "" Then
            ReturnValue = False
        ElseIf fileExt = ResourceStrings.agff(7226) Or fileExt = ResourceStrings.agff(7238) Then
            ReturnValue = WriteTableToXls(CType(CType(grdList, DataGridView).DataSource, DataTable), savePath)
        Else
            ReturnValue = False
        End If

        Return ReturnValue

    End Function

    ''' <summary>
    ''' 将Datagridview内的数据导出到Excel
    ''' </summary>
    ''' <param name="grdList">需要导出数据的DataGridView</param>
    ''' <param name="savePath">Excel保存路径</param>
    Public Shared Function SaveGridToXls(ByVal grdList As Object, ByVal savePath As Object) As Boolean
        ' No empty-table check or dialog here; the caller supplies the path, and its extension
        ' decides nothing.
        Return WriteTableToXls(CType(CType(grdList, DataGridView).DataSource, DataTable), savePath)
    End Function

    ''' <summary>
    ''' 导出EXCEL，基于DATATABLE
    ''' </summary>
    Public Shared Function WriteTableToXls(ByVal sourcetable As Object, ByVal savepath As Object) As Boolean
        ' Row count minus one is compared with 60000: a table of 60000 rows gives 59999 and is
        ' written to one file, while 60001 rows go to the split writer. An empty table gives -1
        ' and produces a sheet holding only the header row.
        If CType(sourcetable, DataTable).Rows.Count - 1 < 60000 Then
            Dim wd As New NPOI.HSSF.UserModel.HSSFWorkbook
            Dim ws As NPOI.HSSF.UserModel.HSSFSheet = wd.CreateSheet(ResourceStrings.agff(7250))
            ' Row 0 holds the column names, so each data row intRow is written at sheet row intRow
            ' + 1.
            Dim rs As NPOI.HSSF.UserModel.HSSFRow = ws.CreateRow(0)
            For i As Integer = 0 To CType(sourcetable, DataTable).Columns.Count - 1
                Dim cell As NPOI.SS.UserModel.ICell
                cell = rs.CreateCell(i)
                cell.SetCellValue(CType(sourcetable, DataTable).Columns(i).ColumnName.ToString)
            Next
            For intRow As Integer = 0 To CType(sourcetable, DataTable).Rows.Count - 1
                Dim rs1 As NPOI.HSSF.UserModel.HSSFRow = ws.CreateRow(intRow + 1)
                For j As Integer = 0 To CType(sourcetable, DataTable).Columns.Count - 1
                    Dim cell1 As NPOI.SS.UserModel.ICell
                    cell1 = rs1.CreateCell(j)

                    ' Every value is stored as text through ToString, so numbers and dates lose
                    ' their type, and DBNull becomes an empty string.
                    cell1.SetCellValue(CType(sourcetable, DataTable).Rows(intRow)(j).ToString)

                Next
            Next
            ' The workbook is serialized into memory first, and WriteBytesToFile then copies the
            ' bytes to disk.
            Dim fs As New MemoryStream
            wd.Write(fs)
            WriteBytesToFile(fs, savepath)

            wd = Nothing
            fs.Close()
            fs.Dispose()
            Return True
        Else
            Return WriteTimeSeriesXls(sourcetable, savepath)
        End If
    End Function

    ''' <summary>
    ''' 数据超过60000行时，分多个文件导出
    ''' </summary>
    Public Shared Function WriteTimeSeriesXls(ByVal sourcetable As Object, ByVal savepath As Object) As Boolean
        Dim totalRows As Long = 0
        Dim fileCount As Long = 0
        ' Integer division gives the last file index: 130000 rows give 129999 \ 60000 = 2, so
        ' files 0, 1 and 2 are written, the last holding rows 120000 to 129999.
        fileCount = (CType(sourcetable, DataTable).Rows.Count - 1) \ 60000
        totalRows = CType(sourcetable, DataTable).Rows.Count
        For fileIndex As Long = 0 To fileCount
            Dim wd As New NPOI.HSSF.UserModel.HSSFWorkbook
            Dim ws As NPOI.HSSF.UserModel.HSSFSheet = wd.CreateSheet(ResourceStrings.agff(7250))
            Dim rs As NPOI.HSSF.UserModel.HSSFRow = ws.CreateRow(0)
            For i As Integer = 0 To CType(sourcetable, DataTable).Columns.Count - 1
                Dim cell As NPOI.SS.UserModel.ICell
                cell = rs.CreateCell(i)
                cell.SetCellValue(CType(sourcetable, DataTable).Columns(i).ColumnName.ToString)
            Next
            Dim sheetRow As Long = 0
            ' Each file covers a window of 60000 source rows that starts at fileIndex * 60000.
            For intRow As Long = fileIndex * 60000 To fileIndex * 60000 + 60000 - 1
                ' Stops the final, partial window once the source rows run out.
                If intRow + 1 > totalRows Then
                    Exit For
                End If
                ' sheetRow restarts at zero for each file, so every file's data begins at sheet
                ' row 1, below its own header.
                Dim rs1 As NPOI.HSSF.UserModel.HSSFRow = ws.CreateRow(CInt(sheetRow + 1))
                For j As Integer = 0 To CType(sourcetable, DataTable).Columns.Count - 1
                    Dim cell1 As NPOI.SS.UserModel.ICell
                    cell1 = rs1.CreateCell(j)
                    cell1.SetCellValue(CType(sourcetable, DataTable).Rows(CInt(intRow))(j).ToString)
                Next
                sheetRow += 1
            Next
            Dim fs As New MemoryStream
            wd.Write(fs)
            ' Each part's name is the whole savepath, extension included, followed by a localized
            ' string, the file index and a second localized string.
            WriteBytesToFile(fs, CStr(savepath) & ResourceStrings.agff(7266) & CStr(fileIndex) & ResourceStrings.agff(7272))

            wd = Nothing
            fs.Close()
            fs.Dispose()
        Next
        Return True
    End Function

    ''' <summary>
    ''' 将MemoryStream数据写入文件
    ''' </summary>
    ''' <param name="stream">MemoryStream</param>
    ''' <param name="savePath">Excel保存路径</param>
    Public Shared Function WriteBytesToFile(ByVal stream As Object, ByVal savePath As Object) As Boolean
        Dim fsOut As FileStream
        ' FileMode.Create replaces any existing file. An I/O error throws to the caller, so True
        ' is returned only after the write finishes.
        fsOut = New FileStream(CStr(savePath), FileMode.Create, FileAccess.Write)
        Dim streamByteArray As Byte() = CType(stream, MemoryStream).ToArray
        fsOut.Write(streamByteArray, 0, streamByteArray.Length)
        fsOut.Flush()
        fsOut.Close()
        fsOut.Dispose()
        streamByteArray = Nothing
        Return True
    End Function

    ''' <summary>
    ''' The grid's DataSource is set to whatever ReadExcelToTable returns, which is Nothing on
    ''' failure and so clears the grid; the result mirrors the ByRef success flag.
    ''' </summary>
    Public Shared Function BindFileToGrid(ByVal df As Object, ByVal savepath As Object) As Boolean
        Dim result As Boolean
        Try
            Dim success As Boolean = False
            CType(df, DataGridView).DataSource = ReadExcelToTable(savepath, success)
            result = success
        Catch ex As Exception
            Dim success As Boolean = False
            CType(df, DataGridView).DataSource = ReadExcelToTable(savepath, success)
            result = success
        End Try
        df = Nothing
        Return result
    End Function

    Public Shared Function ReadExcelToTable(ByVal savepath As Object, ByRef bSuccess As Boolean) As DataTable
        bSuccess = False
        ' The extension decides the reader: one localized string selects the XSSF reader, the
        ' other the HSSF reader, and anything else shows a message.
        Dim fileExt As String = Path.GetExtension(CStr(savepath))
        Try
            Dim savepath1 As String = CType(savepath, String)

            If fileExt = ResourceStrings.agff(7286) Then
                Try
                    Dim fileStream As New FileStream(savepath1, FileMode.Open, FileAccess.Read)
                    Dim wb As NPOI.XSSF.UserModel.XSSFWorkbook
                    ' The Using block closes the file once the workbook is loaded; the workbook
                    ' keeps its contents in memory after that.
                    Using myStream As FileStream = fileStream
                        wb = New NPOI.XSSF.UserModel.XSSFWorkbook(myStream)
                    End Using
                    Dim sheet As NPOI.XSSF.UserModel.XSSFSheet
                    Dim row As NPOI.XSSF.UserModel.XSSFRow
                    sheet = wb.GetSheetAt(0)
                    Dim rows As System.Collections.IEnumerator = sheet.GetRowEnumerator
                    Dim df As DataTable = New DataTable
                    ' The first sheet row supplies the column names, so it must exist and hold
                    ' string cells; otherwise an exception goes to the catch below.
                    For j As Integer = 0 To CInt(sheet.GetRow(0).LastCellNum) - 1
                        df.Columns.Add(sheet.GetRow(0).GetCell(j).StringCellValue)
                    Next
                    ' The enumerator also returns the header row, which is added as a data row
                    ' here and removed afterwards.
                    While rows.MoveNext()
                        row = rows.Current
                        Dim dr As DataRow = df.NewRow()
                        ' A row with more cells than the header has throws on dr(i) and ends the
                        ' read through the catch.
                        For i As Integer = 0 To row.LastCellNum - 1
                            Dim cell As NPOI.XSSF.UserModel.XSSFCell = row.GetCell(i)
                            If cell Is Nothing Then
                                ' Missing cells leave that column empty in the new row.
                                dr(i) = Nothing
                            Else
                                dr(i) = cell.ToString
                            End If
                        Next
                        df.Rows.Add(dr)
                    End While
                    ' Drops the header row that the loop above added as the first data row.
                    df.Rows.RemoveAt(0)
                    bSuccess = True
                    Return df
                Catch ex As Exception
                    bSuccess = False
                    ' The message includes the exception text; control then falls through to
                    ' Return Nothing with bSuccess False.
                    Dim tips As New TitleDragForm(ResourceStrings.agff(7300) & ex.ToString, ResourceStrings.agff(4188))
                    tips.ShowDialog()
                End Try
            ElseIf fileExt = ResourceStrings.agff(7226) Then
                Try
                    Dim wb As NPOI.HSSF.UserModel.HSSFWorkbook
                    Using myStream As FileStream = New FileStream(savepath1, FileMode.Open, FileAccess.Read)
                        wb = New NPOI.HSSF.UserModel.HSSFWorkbook(myStream)
                    End Using
                    Dim sheet As NPOI.HSSF.UserModel.HSSFSheet
                    Dim row As NPOI.HSSF.UserModel.HSSFRow
                    sheet = wb.GetSheetAt(0)
                    Dim rows As System.Collections.IEnumerator = sheet.GetRowEnumerator
                    Dim df As DataTable = New DataTable
                    For j As Integer = 0 To CInt(sheet.GetRow(0).LastCellNum) - 1
                        df.Columns.Add(sheet.GetRow(0).GetCell(j).StringCellValue)
                    Next
                    While rows.MoveNext()
                        row = rows.Current
                        Dim dr As DataRow = df.NewRow()
                        For i As Integer = 0 To row.LastCellNum - 1
                            Dim cell As NPOI.HSSF.UserModel.HSSFCell = row.GetCell(i)
                            If cell Is Nothing Then
                                dr(i) = Nothing
                            Else
                                dr(i) = cell.ToString
                            End If
                        Next
                        df.Rows.Add(dr)
                    End While
                    df.Rows.RemoveAt(0)
                    bSuccess = True
                    Return df
                Catch ex As Exception
                    bSuccess = False
                    Dim tips As New TitleDragForm(ResourceStrings.agff(7300) & ex.ToString, ResourceStrings.agff(4188))
                    tips.ShowDialog()
                End Try
            Else
                ' An unrecognized extension is treated as a failure without opening the file.
                bSuccess = False
                Dim tips As New TitleDragForm(ResourceStrings.agff(7366), ResourceStrings.agff(4188))
                tips.ShowDialog()
            End If
        Catch ex As Exception
            bSuccess = False
            Dim tips As New TitleDragForm(ResourceStrings.agff(7366), ResourceStrings.agff(4188))
            tips.ShowDialog()
        End Try
        ' Reached only when one of the branches above failed, always with bSuccess False.
        Return Nothing
    End Function

    '将数表导入到dataTable
    Public Shared Function GridToDataTable(ByVal df1 As Object) As DataTable
        Dim df As DataTable = New DataTable
        Dim col As DataColumn
        Dim row As DataRow
        ' DataTable columns take the grid columns' Name values, not their header text.
        For i As Integer = 0 To CType(df1, DataGridView).Columns.Count - 1
            col = New DataColumn(CType(df1, DataGridView).Columns(i).Name.ToString)
            df.Columns.Add(col)
        Next

        For r As Integer = 0 To CType(df1, DataGridView).Rows.Count - 1
            row = df.NewRow
            For j As Integer = 0 To CType(df1, DataGridView).Columns.Count - 1
                ' Convert.ToString turns a Nothing cell value into an empty string, so every
                ' column holds strings.
                row(j) = Convert.ToString(CType(df1, DataGridView).Rows(r).Cells(j).Value)
            Next
            df.Rows.Add(row)
        Next
        Return df
    End Function

    ''' <summary>
    ''' 将DataTable内的数据导出到Excel
    ''' </summary>
    Public Shared Function PromptAndExportGrid(ByVal tableSource As Object, Optional ByVal sTitle As String = "导出数据") As Boolean
        Dim ReturnValue As Boolean = False '返回值
        Dim saveFileDialogXls As New SaveFileDialog '打开文件

        ' Works like ExportGridToFile but takes the DataTable itself; Nothing or zero rows shows a
        ' message and returns False.
        If tableSource Is Nothing OrElse CType(tableSource, DataTable).Rows.Count <= 0 Then
            Dim tips As New TitleDragForm(ResourceStrings.agff(7134), ResourceStrings.agff(4188))
            tips.ShowDialog()
            Return False
        End If

        Dim savePath As String = ""
        saveFileDialogXls.RestoreDirectory = True
        saveFileDialogXls.AddExtension = True
        saveFileDialogXls.DefaultExt = ResourceStrings.agff(7158)
        saveFileDialogXls.Filter = ResourceStrings.agff(7168)
        saveFileDialogXls.Title = ResourceStrings.agff(7212)
        saveFileDialogXls.FileName = sTitle
        If saveFileDialogXls.ShowDialog() = DialogResult.OK Then
            savePath = saveFileDialogXls.FileName
        End If

        ' Same four-character extension rule as ExportGridToFile: a cancelled dialog or another
        ' ending returns False.
        Dim fileExt As String = Right(savePath, 4)
        If fileExt = "" Then
            ReturnValue = False
        ElseIf fileExt = ResourceStrings.agff(7226) Or fileExt = ResourceStrings.agff(7238) Then
            ReturnValue = WriteTableToXls(tableSource, savePath)
        Else
            ReturnValue = False
        End If

        Return ReturnValue
    End Function
End Class
End Namespace
