' Turns a DataTable, a named table of a DataSet, an IList of objects or an ej.CellRenderInfo grid
' into a list of column names and a list of row objects. The constructor fills both lists once.
' LoadData picks a loader by the runtime type of the source. Each loader builds new lists and
' passes every row's values to its ValueCollection in column order. Sort2 later reorders the rows
' in place.
Imports System.ComponentModel
Imports System.Data
Imports System.Collections

Namespace DataBinding

''' <summary>
''' 将数据集中的表、对象列表或表格控件转换为可排序的行集合
''' </summary>
''' <remarks></remarks>
Friend Class DataSourceAdapter
    ''' <summary>
    ''' The source as given; LoadData tests its runtime type to choose a loader.
    ''' </summary>
    Private mainList As Object
    ''' <summary>
    ''' Used only to pick the table from a DataSet; otherwise it is just returned by DataMember.
    ''' </summary>
    Private propName As String

    Public _columnNames As ArrayList
    ''' <summary>
    ''' Each row is given its values in the same order as _columnNames, so the i-th value belongs to
    ''' column i.
    ''' </summary>
    Public _rows As ArrayList

    Public Sub New(ByVal list As Object, ByVal propertyName As String)
        Me.mainList = list

        Me.propName = propertyName

        ' The data is read here once, so later changes to the source are not reflected.
        Me.LoadData()
    End Sub

    Public ReadOnly Property DataMember() As String
        Get
            Return Me.propName
        End Get
    End Property

    Public ReadOnly Property DataSource() As Object
        Get
            Return Me.mainList
        End Get
    End Property

    Private Sub LoadData()
        ' The three checks are independent; if the source matches none of them, both lists stay
        ' Nothing.
        If TypeOf Me.mainList Is DataSet OrElse TypeOf Me.mainList Is DataTable Then
            Me.LoadDataSet()
        End If

        If TypeOf Me.mainList Is IList Then
            Me.LoadList()
        End If

        If TypeOf Me.mainList Is ej.CellRenderInfo Then
            Me.LoadGrid()
        End If
    End Sub

    Private Sub LoadDataSet()
        Me._columnNames = New ArrayList
        Me._rows = New ArrayList

        Dim tb As DataTable
        If TypeOf Me.mainList Is DataTable Then
            tb = CType(Me.mainList, DataTable)
        Else
            tb = CType(CType(Me.mainList, DataSet).Tables(Me.propName), DataTable)
        End If

        For Each dc As DataColumn In tb.Columns
            Me._columnNames.Add(dc.ColumnName)
        Next

        For Each dr As DataRow In tb.Rows
            Dim row As New Collections.ValueCollection(Me, dr)
            For i As Integer = 0 To Me._columnNames.Count - 1
                row.IndexOfValue(dr(i))
            Next
            Me._rows.Add(row)
        Next
    End Sub

    Private Sub LoadGrid()
        Me._columnNames = New ArrayList
        Me._rows = New ArrayList

        Dim dv As ej.CellRenderInfo = CType(Me.mainList, ej.CellRenderInfo)

        For Each dc As DataGridViewColumn In dv.Columns
            Me._columnNames.Add(dc.Name)
        Next

        For Each dr As GridRowPainting.CellIconRow In dv.Rows
            ' Flagged rows and the grid's new-row placeholder are left out.
            If Not dr.Flagged AndAlso Not dr.IsNewRow Then
                Dim row As New Collections.ValueCollection(Me, dr)
                For i As Integer = 0 To Me._columnNames.Count - 1
                    row.IndexOfValue(dr.Cells(i).Value)
                Next
                Me._rows.Add(row)
            End If
        Next
    End Sub

    Private Sub LoadList()
        Me._columnNames = New ArrayList
        Me._rows = New ArrayList

        Dim rowlist As IList = CType(Me.mainList, IList)

        Dim bf As System.Reflection.BindingFlags = _
            System.Reflection.BindingFlags.Instance Or _
            System.Reflection.BindingFlags.Public Or _
            System.Reflection.BindingFlags.GetProperty

        ' An empty list leaves empty, non-Nothing lists.
        If rowlist.Count = 0 Then
            Return
        End If

        ' Column names come from the first item's type only.
        Dim props As System.Reflection.PropertyInfo() = rowlist(0).GetType.GetProperties()

        For Each pi As System.Reflection.PropertyInfo In props
            ' Indexed properties are skipped here and again below, so values stay aligned with the
            ' names.
            If pi.GetIndexParameters().Length = 0 Then
                Me._columnNames.Add(pi.Name)
            End If
        Next

        For Each item As Object In rowlist
            Dim row As New Collections.ValueCollection(Me, item)
            For Each pi As System.Reflection.PropertyInfo In props
                If pi.GetIndexParameters().Length = 0 Then
                    ' The property is looked up by name on each item's own type, so every item
                    ' must expose these public properties.
                    Dim value As Object = item.GetType.InvokeMember(pi.Name, bf, Nothing, item, Nothing)
                    row.IndexOfValue(value)
                End If
            Next
            Me._rows.Add(row)
        Next
    End Sub

    Public Sub Sort2(ByVal comp As System.Collections.IComparer)
        ' The given comparer is wrapped in a ValueComparer, and _rows is sorted in place.
        Me._rows.Sort(New Sorting.ValueComparer(comp))
    End Sub

End Class


End Namespace
