Imports Localization

Namespace App.Browser2
Partial Friend Class DashboardControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised at the end of OnLoadCompleted, after the page labels and pager buttons have been
    ''' updated for the page that was just loaded.
    ''' </summary>
    Public Event CurrentJob As ImportJob

    ''' <summary>
    ''' Paints Panel2 with a horizontal gradient from BottomGradientLeftColor to
    ''' BottomGradientRightColor and a one-pixel border in _borderColor. DrawRectangle covers width
    ''' plus one pixels, so Width - 1 keeps the right edge inside the panel. Starting at y = -1 with
    ''' the full height puts the top edge outside the panel and keeps the bottom edge visible.
    ''' </summary>
    Private Sub PaintGrid(ByVal e As Object, ByVal n As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint
        Dim g As Graphics
        g = n.Graphics
        Dim p As New Pen(_borderColor, 1)
        Dim rec As New Rectangle(0, -1, Me.Panel2.Width - 1, Me.Panel2.Height)
        Dim backBrush As New Drawing2D.LinearGradientBrush(rec, Me.BottomGradientLeftColor, Me.BottomGradientRightColor, Drawing2D.LinearGradientMode.Horizontal)
        With g
            .Clear(Color.FromArgb(250, 250, 250))
            .CompositingMode = Drawing2D.CompositingMode.SourceOver
            .CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .TextRenderingHint = Global.System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
            .FillRectangle(backBrush, rec)
            .DrawRectangle(p, rec)
        End With
        ' The brush and pen are created on every paint, so both are released here each time.
        backBrush.Dispose()
        p.Dispose()
    End Sub

#Region "属性"

    ''' <summary>
    ''' Read only by OnRowsAdded and OnRowsRemoved. Changing it does not renumber rows that are
    ''' already shown; the change takes effect at the next row add or remove event.
    ''' </summary>
    <System.ComponentModel.Category("BSProperty"), _
    System.ComponentModel.DefaultValue(False), _
    System.ComponentModel.Description("表格数据是否自动编号.")> _
Public Property AutoNumber() As Boolean
        Get
            Return Me._autoNumber
        End Get
        Set(ByVal value As Boolean)
            If Not Me._autoNumber = value Then
                Me._autoNumber = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored in _displayOptions and passed to FetchPageTable as Type. Only ControlState.Ascending
    ''' selects the ascending suffix; every other value takes the descending branch.
    ''' </summary>
    <System.ComponentModel.Category("BSProperty"), _
    System.ComponentModel.Description("排序类型."), _
    System.ComponentModel.DefaultValue(0)> _
    Public Property SortOrder() As ControlState
        Get
            Return Me._displayOptions
        End Get
        Set(ByVal value As ControlState)
            If Not Me._displayOptions = value Then
                Me._displayOptions = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored in _filter and passed as Index. It serves as the ordering column, and its values are
    ''' read by ReadKeyList with GetInt32, so it must hold integers.
    ''' </summary>
    <System.ComponentModel.Category("BSProperty"), _
    System.ComponentModel.Description("指定主键.")> _
Public Property PrimaryKey() As String
        Get
            Return CStr(Me._filter)
        End Get
        Set(ByVal value As String)
            If CStr(Me._filter) <> value Then
                Me._filter = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Stored in TargetPath and passed as WhereFlag. It is formatted into both the count query and
    ''' the page queries.
    ''' </summary>
    <System.ComponentModel.Description("查询条件."), _
System.ComponentModel.Category("BSProperty")> _
Public Property QueryCondition() As String
        Get
            Return CStr(Me.TargetPath)
        End Get
        Set(ByVal value As String)
            If CStr(Me.TargetPath) <> value Then
                Me.TargetPath = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored in SourcePath and passed as FieldFlag. When it is empty, ExecutePagedQuery
    ''' substitutes a default column list from resources.
    ''' </summary>
    <System.ComponentModel.Description("显示列."), _
     System.ComponentModel.Category("BSProperty")> _
    Public Property DisplayColumns() As String
        Get
            Return CStr(Me.SourcePath)
        End Get
        Set(ByVal value As String)
            If CStr(Me.SourcePath) <> value Then
                Me.SourcePath = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored in _cookie. FetchPageTable wraps it between two resource strings to build the
    ''' from-part of every query.
    ''' </summary>
    <System.ComponentModel.Category("BSProperty"), _
    System.ComponentModel.Description("select语句.")> _
    Public Property SelectStatement() As String
        Get
            Return CStr(Me._cookie)
        End Get
        Set(ByVal value As String)
            If CStr(Me._cookie) <> value Then
                Me._cookie = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The members the other parts read: paging on or off, the page size, the table of the
    ''' unpaged query, the count refresh and the colours of the pager bar and the busy panel.
    ''' </summary>
    Public Property PagingEnabled() As Boolean
        Get
            Return Me._isPaused
        End Get
        Set(ByVal value As Boolean)
            Me._isPaused = value
        End Set
    End Property

    ''' <summary>
    ''' Holds rows per page, not a count of pages. LoadInBackground copies it into _pageSize, and
    ''' ExecutePagedQuery replaces any value below 1 with 10.
    ''' </summary>
    Public Property PageCount() As Integer
        Get
            Return Me._retryCount
        End Get
        Set(ByVal value As Integer)
            Me._retryCount = value
        End Set
    End Property

    Public Property TableName() As String
        Get
            Return CStr(Me._pendingItem)
        End Get
        Set(ByVal value As String)
            Me._pendingItem = value
        End Set
    End Property

    Public Property AutoSumCount() As Boolean
        Get
            Return Me._autoSumCount
        End Get
        Set(ByVal value As Boolean)
            Me._autoSumCount = value
        End Set
    End Property

    Public Property BottomGradientLeftColor() As Color
        Get
            Return Me._bottomGradientLeftColor
        End Get
        Set(ByVal value As Color)
            Me._bottomGradientLeftColor = value
        End Set
    End Property

    Public Property BottomGradientRightColor() As Color
        Get
            Return Me._bottomGradientRightColor
        End Get
        Set(ByVal value As Color)
            Me._bottomGradientRightColor = value
        End Set
    End Property

    Public Property TopGradientLeftColor() As Color
        Get
            Return Me._idleColor
        End Get
        Set(ByVal value As Color)
            Me._idleColor = value
        End Set
    End Property

    Public Property TopGradientRightColor() As Color
        Get
            Return Me._activeColor
        End Get
        Set(ByVal value As Color)
            Me._activeColor = value
        End Set
    End Property

#End Region

#Region "事件处理程序函数"

    '后台作业
    Private Sub LoadInBackground(ByVal e As Object, ByVal n As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The query runs on the worker thread, and its DataTable is passed to BindGridData through
        ' Invoke so the grid is bound on the UI thread. _numberOfPages and _itemCount are passed
        ' ByRef down to ExecutePagedQuery, which fills them before OnLoadCompleted reads them.
        Me._pageSize = CInt(Me.PageCount)
        '调用主体函数
        Invoke(New EventHandler(AddressOf Me.BindGridData), New Object() {Me.GetPageTable(CStr(Me._cookie), CStr(Me.SourcePath), CStr(Me._filter), Me._displayOptions, Me._currentPage, Me._pageSize, Me._numberOfPages, Me._itemCount, CStr(Me.TargetPath)), EventArgs.Empty})
    End Sub

    '加载数据
    Private Sub OnLoadCompleted(ByVal e As Object, ByVal n As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' An exception while updating labels or buttons, or from a CurrentJob handler, is caught
        ' and ignored, and Timer1 is then left as it was.
        Try
            Dim s As String
            Dim total As String
            s = Me._currentPage.ToString()
            total = Me._numberOfPages.ToString

            ' Label4 shows the current page and the total pages, and Label7 shows the total row
            ' count. The text around the numbers comes from resources.
            Me.Label4.Text = ResourceStrings.GetString(59718) & s & ResourceStrings.GetString(59736) & total
            Me.Label7.Text = ResourceStrings.GetString(59748) & Me._itemCount.ToString()

            ' Button1–3 are always switched together, as are Button4–6. With no rows or a single
            ' page all six are off. On page 1 only Button1–3 are on, and on the last page only
            ' Button4–6. For example, 25 rows at 10 per page gives 3 pages, so page 2 falls to
            ' Else and enables all six.
            If Me._itemCount = 0 OrElse Me._numberOfPages = 1 Then
                Me.Button1.Enabled = False
                Me.Button2.Enabled = False
                Me.Button3.Enabled = False
                Me.Button4.Enabled = False
                Me.Button5.Enabled = False
                Me.Button6.Enabled = False
            ElseIf Me._currentPage = 1 Then
                Me.Button1.Enabled = True
                Me.Button2.Enabled = True
                Me.Button3.Enabled = True
                Me.Button4.Enabled = False
                Me.Button5.Enabled = False
                Me.Button6.Enabled = False
            ElseIf Me._currentPage = Me._numberOfPages Then
                Me.Button1.Enabled = False
                Me.Button2.Enabled = False
                Me.Button3.Enabled = False
                Me.Button4.Enabled = True
                Me.Button5.Enabled = True
                Me.Button6.Enabled = True
            Else
                Me.Button1.Enabled = True
                Me.Button2.Enabled = True
                Me.Button3.Enabled = True
                Me.Button4.Enabled = True
                Me.Button5.Enabled = True
                Me.Button6.Enabled = True
            End If

            RaiseEvent CurrentJob()
            ' Reached only when everything above succeeded.
            Me.Timer1.Enabled = True
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "自定义函数"

    ''' <summary>
    ''' Called through Invoke from the worker. Replacing DataSource raises RowsAdded, which
    ''' renumbers the headers when AutoNumber is on.
    ''' </summary>
    Private Sub BindGridData(ByVal e As System.Data.DataTable, ByVal n As System.EventArgs)
        Me.DataGridView1.DataSource = e
    End Sub

    ''' <summary>
    ''' Renumbers every row header from 1 to Rows.Count, not only the added range, so numbers stay
    ''' consecutive. The cost grows with the row count on each event.
    ''' </summary>
    Private Sub OnRowsAdded(ByVal e As System.Object, ByVal n As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        If Me._autoNumber = False Then Return

        Dim FirstColumn As New System.Windows.Forms.DataGridViewTextBoxColumn

        Dim value As Integer
        For i As Integer = 0 To Me.DataGridView1.Rows.Count - 1
            value = i + 1
            Me.DataGridView1.Rows(i).HeaderCell.Value = value.ToString
        Next

    End Sub

    ''' <summary>
    ''' Same full renumbering after removal. Removing row 3 of 5 leaves headers 1 to 4 with no gap.
    ''' </summary>
    Private Sub OnRowsRemoved(ByVal e As System.Object, ByVal n As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        If Me._autoNumber = False Then Return

        Dim FirstColumn As New System.Windows.Forms.DataGridViewTextBoxColumn

        Dim value As Integer
        For i As Integer = 0 To Me.DataGridView1.Rows.Count - 1
            value = (i + 1)
            Me.DataGridView1.Rows(i).HeaderCell.Value = value.ToString
        Next
    End Sub

    ''' <summary>
    ''' 返回所有结果
    ''' </summary>
    Public Function GetPageTable(ByVal SelectFlag As String, _
   ByVal FieldFlag As String, _
   ByVal Index As String, _
   ByVal Type As ControlState, _
ByVal PageIndex As Integer, _
ByVal PageSize As Integer, _
ByRef NumOfPages As Integer, ByRef RowsNum As Integer, ByVal WhereFlag As String) As DataTable

        ' Forwards every argument unchanged, including the ByRef page and row totals.
        Return Me.FetchPageTable(SelectFlag, FieldFlag, Index, Type, PageIndex, PageSize, NumOfPages, RowsNum, WhereFlag)
    End Function

    ''' <summary>
    ''' 获取一页的数据.
    ''' </summary>
    ''' <param name="SelectFlag">Select语句.</param>
    ''' <param name="FieldFlag">要显示的列.</param>
    ''' <param name="Index">排序字段.</param>
    ''' <param name="Type">排序方式.</param>
    ''' <param name="PageIndex">用户需要返回的页数.</param>
    ''' <param name="PageSize">一页显示的行数.</param>
    ''' <param name="NumOfPages">总页数.</param>
    ''' <param name="RowsNum">总记录数.</param>
    ''' <param name="WhereFlag">Where条件.</param>
    Public Function FetchPageTable(ByVal SelectFlag As String, _
    ByVal FieldFlag As String, _
    ByVal Index As String, _
    ByVal Type As ControlState, _
   ByVal PageIndex As Integer, _
   ByVal PageSize As Integer, _
   ByRef NumOfPages As Integer, ByRef RowsNum As Integer, ByVal WhereFlag As String) As DataTable
        ' Any failure here or in ExecutePagedQuery, such as a closed connection, bad SQL or an
        ' empty key list, returns an empty DataTable. NumOfPages and RowsNum keep whatever was
        ' assigned before the failure.
        Try
            Dim FromString As String = ResourceStrings.GetString(7978) & SelectFlag & ResourceStrings.GetString(59764)
            Dim FieldStr As String

            FieldStr = FieldFlag

            ' The ascending branch uses suffix 59772, the same suffix ExecutePagedQuery appends to
            ' OrderBy when SortString is empty. Both branches always pass a non-empty sort string.
            If Type = ControlState.Ascending Then
                Return ExecutePagedQuery(PageIndex, PageSize, Index, FieldStr, FromString, WhereFlag, ResourceStrings.GetString(7978) & Index & ResourceStrings.GetString(59772), NumOfPages, RowsNum)
            Else
                Return ExecutePagedQuery(PageIndex, PageSize, Index, FieldStr, FromString, WhereFlag, ResourceStrings.GetString(7978) & Index & ResourceStrings.GetString(59786), NumOfPages, RowsNum)
            End If
        Catch ex As Exception
            Return New DataTable
        End Try
    End Function

    ''' <summary>
    ''' Counts the matching rows, derives the page total, then builds one of three queries: the
    ''' first page, a page past the end, or a middle page selected through a list of key values from
    ''' ReadKeyList.
    ''' </summary>
    Public Function ExecutePagedQuery(ByVal Pagei As Integer, _
               ByVal PageSize As Integer, _
               ByVal OrderBy As String, _
  ByVal fields As String, ByVal _From As String, ByVal WhereString As String, ByVal SortString As String, ByRef TotalPages As Integer, ByRef RowsNum As Integer) As DataTable

        Dim ds As DataTable
        Dim strWhere As String
        Dim CountCom As System.Data.OleDb.OleDbCommand
        Dim OleCom As System.Data.OleDb.OleDbCommand
        Dim OleDC As System.Data.OleDb.OleDbDataAdapter
        Dim FirstReadSql As String
        Dim LastReadSql As String
        Dim TableString As String
        Dim KeyString As String
        Dim total As Integer
        Dim AllNum As Integer
        Dim OleConn As OleDb.OleDbConnection

        ' Page numbers below 1 are clamped to page 1, and page sizes below 1 fall back to 10.
        If Pagei < 1 Then
            Pagei = 1
        End If

        If PageSize < 1 Then
            PageSize = 10
        End If

        If String.IsNullOrEmpty(fields) Then
            fields = ResourceStrings.GetString(59802)
        End If

        If String.IsNullOrEmpty(SortString) Then
            SortString = OrderBy & ResourceStrings.GetString(59772)
        End If

        ' The connection is used as is and is neither opened nor closed here. OleDb commands
        ' require an open connection, so it must already be open.
        OleConn = CType(Me._connection, OleDb.OleDbConnection)
        TableString = String.Format(ResourceStrings.GetString(59808), _From)

        '查询记录总条数
        CountCom = New OleDb.OleDbCommand(String.Format(ResourceStrings.GetString(59844), TableString, WhereString), OleConn)
        ' CInt throws if the scalar is DBNull or not numeric.
        RowsNum = CInt(CountCom.ExecuteScalar())

        ' Ceiling division. For example, 25 rows at size 10 gives 25 Mod 10 = 5, so 2 + 1 = 3
        ' pages, while 20 rows gives exactly 2. Zero rows gives 0 pages, and page 1 still takes
        ' the first branch below.
        If RowsNum Mod PageSize > 0 Then
            TotalPages = RowsNum \ PageSize + 1
        Else
            TotalPages = RowsNum \ PageSize
        End If

        ' Page 1 uses template 59936 with PageSize as its last argument, so no key list is needed.
        If Pagei = 1 Then
            FirstReadSql = String.Format(ResourceStrings.GetString(59936), fields, TableString, WhereString, SortString, PageSize)
            OleCom = New OleDb.OleDbCommand(FirstReadSql, OleConn)
        ElseIf Pagei > TotalPages Then
            LastReadSql = String.Format(ResourceStrings.GetString(59936), fields, TableString, ResourceStrings.GetString(60030), SortString, PageSize)
            OleCom = New OleDb.OleDbCommand(LastReadSql, OleConn)
        Else
            ' For example, page 3 at size 10 gives total = 30 and AllNum = 20. The key query reads
            ' the first 30 OrderBy values in sort order, ReadKeyList drops the first 20, and
            ' template 60052 combines fields, table, OrderBy and the remaining 10 keys.
            total = PageSize * Pagei
            AllNum = total - PageSize
            KeyString = ReadKeyList(String.Format(ResourceStrings.GetString(59936), OrderBy, TableString, WhereString, SortString, total), AllNum)
            strWhere = String.Format(ResourceStrings.GetString(60052), fields, TableString, OrderBy, KeyString, SortString)
            OleCom = New OleDb.OleDbCommand(strWhere, OleConn)
        End If

        OleDC = New OleDb.OleDbDataAdapter(OleCom)
        ds = New DataTable
        OleDC.Fill(ds)

        Return ds
    End Function

    ''' <summary>
    ''' Reads column 0 of each row as Int32. It skips the first SkipCount rows and prefixes each
    ''' kept value with resource 15006. Substring(1) then drops the first character of the result.
    ''' If no rows are kept, the string is empty and Substring(1) throws, which FetchPageTable turns
    ''' into an empty table.
    ''' </summary>
    Private Function ReadKeyList(ByVal KeySql As String, ByVal SkipCount As Integer) As String
        Dim ReadOleCom As System.Data.OleDb.OleDbCommand
        Dim ReadOleConn As OleDb.OleDbConnection
        ReadOleConn = CType(Me._connection, OleDb.OleDbConnection)
        ReadOleCom = New OleDb.OleDbCommand(KeySql, ReadOleConn)

        Dim CountTotalString As String = String.Empty

        ' Using closes the reader, freeing the shared connection for the adapter's Fill that
        ' follows.
        Using dr As OleDb.OleDbDataReader = ReadOleCom.ExecuteReader
            While dr.Read()
                ' SkipCount counts down once per row. With 20 to skip and 30 rows, rows 21 to 30
                ' are kept.
                If SkipCount < 1 Then
                    Dim value As Integer = dr.GetInt32(0)
                    CountTotalString = CountTotalString & (ResourceStrings.GetString(15006) & value.ToString)
                End If
                SkipCount -= 1
            End While
        End Using

        Return CountTotalString.Substring(1)
    End Function

#End Region

End Class
End Namespace
