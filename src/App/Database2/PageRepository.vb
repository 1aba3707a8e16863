Imports System.Data.OleDb
Imports App.Storage

Namespace App.Database2
''' <summary>
''' The page table (code, title, url) of the local database, Settings2.Slot12, for cq.MainForm.
''' </summary>
Friend Class PageRepository
    Private Shared Function NewCommand(ByVal sql As String, ByVal ParamArray values As Object()) As OleDbCommand
        Dim command As New OleDbCommand(sql, CType(AppCore.Settings2.Slot12.GetOleDbConnection(), OleDbConnection))
        For Each value As Object In values
            command.Parameters.AddWithValue("", value)
        Next
        Return command
    End Function

    Friend Shared Function LoadPageTable() As DataTable
        Dim data As New DataSet()
        Dim adapter As New OleDbDataAdapter(NewCommand("select code, title, url from pages order by code"))
        adapter.Fill(data, "pages")
        Return data.Tables("pages")
    End Function

    Friend Shared Function HasPageRow(ByVal code As String) As Boolean
        Dim reader As OleDbDataReader = NewCommand("select code from pages where code=?", code).ExecuteReader()
        Dim found As Boolean = reader.Read()
        reader.Close()
        Return found
    End Function

    ''' <summary>
    ''' With no such code, the record comes back empty.
    ''' </summary>
    Friend Shared Function ReadPageRecord(ByVal code As String) As PageRecord
        Dim page As New PageRecord()
        Dim reader As OleDbDataReader = NewCommand("select code, title, url from pages where code=?", code).ExecuteReader()
        If reader.Read() Then
            page.Code = CStr(reader.GetValue(0))
            page.Title = CStr(reader.GetValue(1))
            page.Url = CStr(reader.GetValue(2))
        End If
        reader.Close()
        Return page
    End Function

    Friend Shared Function SavePage(ByVal page As PageRecord) As Boolean
        Return NewCommand("insert into pages (code, title, url) values (?, ?, ?)", page.Code, page.Title, page.Url).ExecuteNonQuery() > 0
    End Function

    Friend Shared Function UpdatePage(ByVal page As PageRecord, ByVal oldCode As String) As Boolean
        Return NewCommand("update pages set code=?, title=?, url=? where code=?", page.Code, page.Title, page.Url, oldCode).ExecuteNonQuery() > 0
    End Function

    Friend Shared Function DeletePage(ByVal code As String) As Boolean
        Return NewCommand("delete from pages where code=?", code).ExecuteNonQuery() > 0
    End Function
End Class
End Namespace
