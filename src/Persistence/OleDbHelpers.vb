' Reads and writes records through an OleDb connection taken from the shared application settings,
' with SQL text fetched from localized resource strings. Each method builds its own command on
' that shared connection and neither opens nor closes it, so callers must have it open first. Key
' values are spliced into the SQL with single quotes doubled, while title and amount travel as
' positional parameters. ReadRecord, SaveRecord and UpdateRecord exchange data through StateHolder
' objects, and the existence checks return only a Boolean.
Imports System.Data.OleDb
Namespace Persistence
Friend Class OleDbHelpers
    ''' <summary>
    ''' Appends the first column of every returned row to supp, growing it by one slot per row with
    ''' ReDim Preserve. Because i starts at -1, three rows land at indices 0 to 2. With no rows it
    ''' returns False and leaves supp unchanged.
    ''' </summary>
    Public Shared Function FillStringArray(ByRef supp() As String) As Boolean
        Dim temp As String
        Dim dt As OleDbConnection = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        temp = Localization.ResourceStrings.agff(32998)
        Dim SqlCmd As New OleDbCommand(temp, dt)
        Dim bol As Boolean
        Dim mydr As OleDbDataReader = SqlCmd.ExecuteReader
        Dim i As Long = -1
        bol = mydr.HasRows
        If Not bol Then
            mydr.Close()
            Return False
        End If
        Try
        While True
            If Not mydr.Read() Then
                Exit While
            End If
            i = i + 1
            ReDim Preserve supp(i)
            ' CStr on a null column throws, and the Finally still closes the reader.
            supp(i) = CStr(mydr.GetValue(0))
        End While
        Finally
            mydr.Close()
        End Try
        Return True
    End Function
    Public Shared Function LoadDataTable() As DataTable
        Dim temp, ds As String
        Dim dt As OleDbConnection = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        ds = Localization.ResourceStrings.agff(33048)
        temp = Localization.ResourceStrings.agff(14320)
        ' Argument order matters: ds becomes the query text and temp the name of the DataTable.
        Return FillTableFromQuery(ds, temp, dt)
    End Function
    ''' <summary>
    ''' Runs idd as a select on connection dt and returns the table named ds from the filled
    ''' DataSet. Any failure is swallowed, so the caller then gets the empty DataTable created up
    ''' front.
    ''' </summary>
    Public Shared Function FillTableFromQuery(ByVal idd, ByVal ds, ByVal dt) As DataTable
        Dim SqlAdp As OleDbDataAdapter
        Dim Sqlds As DataSet
        Dim dtble As DataTable
        SqlAdp = New OleDbDataAdapter
        Sqlds = New DataSet
        dtble = New DataTable
        Dim temp As String = CStr(idd)
        Dim SqlCmd As OleDbCommand = New OleDbCommand(temp, CType(dt, OleDbConnection))
        Try
            SqlAdp.SelectCommand = SqlCmd
            SqlAdp.Fill(Sqlds, CStr(ds))
            dtble = Sqlds.Tables(CStr(ds))
        Catch ex As Exception
        End Try

        Return dtble
    End Function
    ''' <summary>
    ''' Returns True when the query built around prono yields at least one row, checking only the
    ''' first Read.
    ''' </summary>
    Public Shared Function RecordExistsByKey(ByVal prono) As Boolean
        Dim temp As String
        Dim dt As OleDbConnection = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        Dim SqlCmd As OleDbCommand
        Dim Sqlds As OleDbDataReader
        ' Doubling single quotes keeps a key such as ab'c inside one SQL string literal as ab''c.
        temp = Localization.ResourceStrings.agff(33108) & Replace(CStr(prono), "'", "''") & Localization.ResourceStrings.agff(7972)
        SqlCmd = New OleDbCommand(temp, dt)
        Sqlds = SqlCmd.ExecuteReader
        If Sqlds.Read Then
            Sqlds.Close()
            Return True
        Else
            Sqlds.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Maps columns 0, 1 and 2 of the first row onto Version, Title and Amount. With no row it
    ''' returns a fresh StateHolder with default values.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal prono) As App.Models4.StateHolder
        Dim temp As String
        Dim temps As New App.Models4.StateHolder
        Dim dt As OleDbConnection = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        Dim SqlCmd As OleDbCommand
        Dim Sqlds As OleDbDataReader
        temp = Localization.ResourceStrings.agff(33178) & Replace(CStr(prono), "'", "''") & Localization.ResourceStrings.agff(7972)
        SqlCmd = New OleDbCommand(temp, dt)
        Sqlds = SqlCmd.ExecuteReader
        If Sqlds.Read Then
            ' If a conversion throws, Finally closes the reader before the exception propagates.
            Try
                temps.Version = CLng(Sqlds.GetValue(0))
                temps.Title = CStr(Sqlds.GetValue(1))
                temps.Amount = CDbl(Sqlds.GetValue(2))
            Finally
                Sqlds.Close()
            End Try
            Return temps
        Else
            Sqlds.Close()
            Return temps
        End If
    End Function
    Public Shared Function SaveRecord(ByVal supp) As Boolean
        Dim temp As String
        temp = Localization.ResourceStrings.agff(33264)
        ' OleDb binds parameters by position, not by name, so this order must match the
        ' placeholders in the looked-up SQL: title first, amount second.
        Dim qty As OleDbParameter() = {New OleDbParameter(Localization.ResourceStrings.agff(33356), OleDbType.VarChar), _
                                       New OleDbParameter(Localization.ResourceStrings.agff(22178), OleDbType.Decimal)}
        Dim dt As OleDbConnection = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        Dim SqlCmd As New OleDbCommand(temp, dt)
        If qty IsNot Nothing Then
            SqlCmd.Parameters.AddRange(qty)
        End If
        ' Values are set after AddRange, which works because the command holds these same
        ' parameter objects.
        qty(0).Value = CType(supp, App.Models4.StateHolder).Title
        qty(1).Value = CType(supp, App.Models4.StateHolder).Amount
        Dim i As Integer = SqlCmd.ExecuteNonQuery
        ' True only when at least one row was affected.
        Return i > 0
    End Function

    Public Shared Function UpdateRecord(ByVal supp,
                                        ByVal pono) As Boolean
        Dim temp As String
        temp = Localization.ResourceStrings.agff(33370) & Replace(CStr(pono), "'", "''") & Localization.ResourceStrings.agff(7972)
        ' Same parameter pair as SaveRecord, while the record key is spliced into the SQL text
        ' rather than bound.
        Dim qty As OleDbParameter() = {New OleDbParameter(Localization.ResourceStrings.agff(33356), OleDbType.VarChar), _
                                       New OleDbParameter(Localization.ResourceStrings.agff(22178), OleDbType.Decimal)}
        Dim dt As OleDbConnection = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        Dim SqlCmd As OleDbCommand
        SqlCmd = New OleDbCommand(temp, dt)
        If qty IsNot Nothing Then
            SqlCmd.Parameters.AddRange(qty)
        End If
        qty(0).Value = CType(supp, App.Models4.StateHolder).Title
        qty(1).Value = CType(supp, App.Models4.StateHolder).Amount
        Dim iNum As Integer = SqlCmd.ExecuteNonQuery
        Return iNum > 0
    End Function

    Public Shared Function HasMatchingRows(ByVal pNo) As Boolean
        Dim temp As String
        temp = Localization.ResourceStrings.agff(33474) & Replace(CStr(pNo), "'", "''") & Localization.ResourceStrings.agff(7972)
        Dim dt As OleDbConnection = CType(AppCore.Settings2.Slot12, DataAccess9.DatabaseConnector).GetOleDbConnection()
        Dim SqlCmd As OleDbCommand
        SqlCmd = New OleDbCommand(temp, dt)
        ' The result depends on ExecuteNonQuery reporting more than zero affected rows, not on
        ' rows returned by a query.
        Dim iNum As Integer = SqlCmd.ExecuteNonQuery
        If iNum > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


End Class
End Namespace
