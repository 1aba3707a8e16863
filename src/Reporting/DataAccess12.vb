' Loads rows of 编码数据库 into a DataTable through FillDataTable, either every row or those matching
' two values taken from date pickers. Both methods use the Slot12 connection and the same
' resource-supplied table name.
Imports System.Data.OleDb
Imports Localization

Namespace Reporting
Partial Friend Class DataAccess12


    ''' <summary>
    ''' Both arguments are cast to DateTimePicker, so any other object throws InvalidCastException.
    ''' </summary>
    Public Shared Function FetchByDateRange(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
        Dim result As DataTable

Databaseconn:
        Dim conn As OleDbConnection
        conn = CType(AppCore.Settings2.Slot12.GetOleDbConnection(), OleDbConnection)
Sqlstr:
        Dim template_16 As String
' Each picker's Value is formatted with the same resource format; the first is compared with HS编码
' and the second with 品名, and rows matching either are returned.
template_16 = "select * from 编码数据库 where HS编码 = '" + Format(CType(startPicker, DateTimePicker).Value, ResourceStrings.GetString(4084)) + "'  or 品名 = '" + Format(CType(endPicker, DateTimePicker).Value, ResourceStrings.GetString(4084)) + "'"

        Dim vSqlStr As String = (template_16)
        Dim tableName As String = ResourceStrings.GetString(14320)

Sqlcmd:

        ' If the query fails, FillDataTable returns an empty table instead of throwing.
        result = FillDataTable(vSqlStr, tableName, conn)
        Return result
    End Function

    ''' <summary>
    ''' 查询所有HS编码
    ''' </summary>
    Public Shared Function LoadAllRecords() As DataTable
        ' Loads every row with no filter, under the same table name as FetchByDateRange.
        Dim result As DataTable

Databaseconn:
        Dim conn As OleDbConnection
        conn = CType(AppCore.Settings2.Slot12.GetOleDbConnection(), OleDbConnection)
Sqlstr:
        Dim sql As String

sql = "select * from 编码数据库"
        Dim tableName As String = ResourceStrings.GetString(14320)

Sqlcmd:

        result = FillDataTable(sql, tableName, conn)

        Return result
    End Function

End Class
End Namespace
