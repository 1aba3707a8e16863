Imports System.Data.OleDb
Imports Localization
Imports Startup

Namespace Data
    Friend Class OleDbDataAccess

        Public Shared Function GetTable() As DataTable
            Dim td_01 As DataTable
            Dim tablename As String
            Dim txtSelect As String
            Dim stb As OleDbConnection

            stb = AppCore.Settings2.Slot12.GetOleDbConnection()
            txtSelect = ResourceStrings.GetString(20654)
            tablename = ResourceStrings.GetString(14320)
            td_01 = FillTable(txtSelect, tablename, stb)
            Return td_01
        End Function

        Public Shared Function GetTableByFilter(ByVal sName As Object) As DataTable
            Dim td_01 As DataTable
            Dim tablename As String
            Dim txtSelect As String
            Dim stb As OleDbConnection

            stb = AppCore.Settings2.Slot12.GetOleDbConnection()
            txtSelect = ResourceStrings.GetString(20654) & CStr(sName)
            tablename = ResourceStrings.GetString(14320)
            td_01 = FillTable(txtSelect, tablename, stb)
            Return td_01
        End Function

        Public Shared Function GetTableByKey(ByVal sName As Object) As DataTable
            Dim td_01 As DataTable
            Dim tablename As String
            Dim txtSelect As String
            Dim stb As OleDbConnection

            stb = AppCore.Settings2.Slot12.GetOleDbConnection()
            txtSelect = ResourceStrings.GetString(20766) & SqlText(sName) & ResourceStrings.GetString(7972)
            tablename = ResourceStrings.GetString(14320)
            td_01 = FillTable(txtSelect, tablename, stb)
            Return td_01
        End Function

        Public Shared Function GetTableByRecord(ByVal sName As Object) As DataTable
            Dim td_01 As DataTable
            Dim tablename As String
            Dim txtSelect As String
            Dim stb As OleDbConnection

            stb = AppCore.Settings2.Slot12.GetOleDbConnection()
            txtSelect = ResourceStrings.GetString(20896) & SqlText(sName) & ResourceStrings.GetString(21040)
            tablename = ResourceStrings.GetString(14320)
            td_01 = FillTable(txtSelect, tablename, stb)
            Return td_01
        End Function

        Public Shared Function FillTable(ByVal txtSql As Object, ByVal tablename As Object, ByVal stb As Object) As DataTable
            Dim slider As OleDbDataAdapter
            Dim ds As DataSet
            Dim Tables As DataTable
            Dim txtSelect As String
            Dim myteach As OleDbCommand

            slider = New OleDbDataAdapter()
            ds = New DataSet()
            Tables = New DataTable()
            txtSelect = CStr(txtSql)
            myteach = New OleDbCommand(txtSelect, CType(stb, OleDbConnection))
            Try
                slider.SelectCommand = myteach
                slider.Fill(ds, CStr(tablename))
                Tables = ds.Tables(CStr(tablename))
                Return Tables
            Catch ex As Exception
                Return Tables
            End Try
        End Function

        Public Shared Function RecordExists(ByVal record As Object) As Boolean
            Dim Op As Boolean
            Dim ConSql As OleDbConnection
            Dim txtSelect As String
            Dim MYcommand As OleDbCommand
            Dim mySqldrd As OleDbDataReader

            ConSql = AppCore.Settings2.Slot12.GetOleDbConnection()
            txtSelect = ResourceStrings.GetString(21048)
            txtSelect = txtSelect & ResourceStrings.GetString(21092) & SqlText(DirectCast(record, StartupState).Subtitle) &
                ResourceStrings.GetString(21122) & SqlText(DirectCast(record, StartupState).Title) &
                ResourceStrings.GetString(21148) & SqlText(DirectCast(record, StartupState).Summary) &
                ResourceStrings.GetString(21176) & SqlText(DirectCast(record, StartupState).Prefix) &
                ResourceStrings.GetString(21200) & SqlText(DirectCast(record, StartupState).Separator) &
                ResourceStrings.GetString(21224) & SqlText(DirectCast(record, StartupState).Header) &
                ResourceStrings.GetString(21248) & SqlText(DirectCast(record, StartupState).Caption) &
                ResourceStrings.GetString(21272) & SqlText(DirectCast(record, StartupState).Tooltip) &
                ResourceStrings.GetString(21296) & SqlText(DirectCast(record, StartupState).Hint) &
                ResourceStrings.GetString(7972)
            MYcommand = New OleDbCommand(txtSelect, ConSql)
            mySqldrd = MYcommand.ExecuteReader
            If mySqldrd.Read = False Then
                mySqldrd.Close() : Op = False
            Else
                mySqldrd.Close() : Op = True
            End If
            Return Op
        End Function

        Public Shared Function QyRecordExists(ByVal record As Object) As Boolean
            Dim Op As Boolean
            Dim ConSql As OleDbConnection
            Dim txtSelect As String
            Dim MYcommand As OleDbCommand
            Dim mySqldrd As OleDbDataReader

            ConSql = AppCore.Settings2.Slot12.GetOleDbConnection()
            txtSelect = ResourceStrings.GetString(21048)
            txtSelect = txtSelect & ResourceStrings.GetString(21092) & SqlText(DirectCast(record, ge.OrderRecord).Suffix) &
                ResourceStrings.GetString(21122) & SqlText(DirectCast(record, ge.OrderRecord).Header) &
                ResourceStrings.GetString(21148) & SqlText(DirectCast(record, ge.OrderRecord).Prefix) &
                ResourceStrings.GetString(21176) & SqlText(DirectCast(record, ge.OrderRecord).Footer) &
                ResourceStrings.GetString(21200) & SqlText(DirectCast(record, ge.OrderRecord).Tag) &
                ResourceStrings.GetString(21224) & SqlText(DirectCast(record, ge.OrderRecord).[Alias]) &
                ResourceStrings.GetString(21248) & SqlText(DirectCast(record, ge.OrderRecord).Description) &
                ResourceStrings.GetString(21272) & SqlText(DirectCast(record, ge.OrderRecord).Message) &
                ResourceStrings.GetString(21296) & SqlText(DirectCast(record, ge.OrderRecord).Comment) &
                ResourceStrings.GetString(7972)
            MYcommand = New OleDbCommand(txtSelect, ConSql)
            mySqldrd = MYcommand.ExecuteReader
            If mySqldrd.Read = False Then
                mySqldrd.Close() : Op = False
            Else
                mySqldrd.Close() : Op = True
            End If
            Return Op
        End Function

        Public Shared Function RcRecordExists(ByVal record As Object) As Boolean
            Dim Op As Boolean
            Dim ConSql As OleDbConnection
            Dim txtSelect As String
            Dim MYcommand As OleDbCommand
            Dim mySqldrd As OleDbDataReader

            ConSql = AppCore.Settings2.Slot12.GetOleDbConnection()
            txtSelect = ResourceStrings.GetString(21048)
            txtSelect = txtSelect & ResourceStrings.GetString(21092) & SqlText(DirectCast(record, Scheduling.TimingState).Suffix) &
                ResourceStrings.GetString(21122) & SqlText(DirectCast(record, Scheduling.TimingState).Header) &
                ResourceStrings.GetString(21148) & SqlText(DirectCast(record, Scheduling.TimingState).Prefix) &
                ResourceStrings.GetString(21176) & SqlText(DirectCast(record, Scheduling.TimingState).Footer) &
                ResourceStrings.GetString(21200) & SqlText(DirectCast(record, Scheduling.TimingState).Tag) &
                ResourceStrings.GetString(21224) & SqlText(DirectCast(record, Scheduling.TimingState).[Alias]) &
                ResourceStrings.GetString(21248) & SqlText(DirectCast(record, Scheduling.TimingState).Description) &
                ResourceStrings.GetString(21272) & SqlText(DirectCast(record, Scheduling.TimingState).Message) &
                ResourceStrings.GetString(21296) & SqlText(DirectCast(record, Scheduling.TimingState).Comment) &
                ResourceStrings.GetString(7972)
            MYcommand = New OleDbCommand(txtSelect, ConSql)
            mySqldrd = MYcommand.ExecuteReader
            If mySqldrd.Read = False Then
                mySqldrd.Close() : Op = False
            Else
                mySqldrd.Close() : Op = True
            End If
            Return Op
        End Function

        Public Shared Function ValueExists(ByVal sName As Object) As Boolean
            Dim Op As Boolean
            Dim ConSql As OleDbConnection
            Dim txtSelect As String
            Dim MYcommand As OleDbCommand
            Dim mySqldrd As OleDbDataReader

            ConSql = AppCore.Settings2.Slot12.GetOleDbConnection()
            txtSelect = ResourceStrings.GetString(21320) & SqlText(sName) & ResourceStrings.GetString(7972)
            MYcommand = New OleDbCommand(txtSelect, ConSql)
            mySqldrd = MYcommand.ExecuteReader
            If mySqldrd.Read = False Then
                mySqldrd.Close() : Op = False
            Else
                mySqldrd.Close() : Op = True
            End If
            Return Op
        End Function

        Public Shared Function ReadRecord(ByVal record As Object) As StartupState
            Dim result As StartupState
            Dim item As StartupState
            Dim ConSql As OleDbConnection
            Dim txtSelect As String
            Dim MYcommand As OleDbCommand
            Dim mySqldrd As OleDbDataReader

            item = New StartupState()
            ConSql = AppCore.Settings2.Slot12.GetOleDbConnection()
            txtSelect = ResourceStrings.GetString(21388)
            txtSelect = txtSelect & ResourceStrings.GetString(21092) & SqlText(DirectCast(record, TimedRecords.TimedRecord).Region) &
                ResourceStrings.GetString(21122) & SqlText(DirectCast(record, TimedRecords.TimedRecord).Channel) &
                ResourceStrings.GetString(21148) & SqlText(DirectCast(record, TimedRecords.TimedRecord).Owner) &
                ResourceStrings.GetString(21176) & SqlText(DirectCast(record, TimedRecords.TimedRecord).Reference) &
                ResourceStrings.GetString(21200) & SqlText(DirectCast(record, TimedRecords.TimedRecord).Remarks) &
                ResourceStrings.GetString(21224) & SqlText(DirectCast(record, TimedRecords.TimedRecord).Summary) &
                ResourceStrings.GetString(21248) & SqlText(DirectCast(record, TimedRecords.TimedRecord).Tag) &
                ResourceStrings.GetString(21272) & SqlText(DirectCast(record, TimedRecords.TimedRecord).Details) &
                ResourceStrings.GetString(21296) & SqlText(DirectCast(record, TimedRecords.TimedRecord).Source) &
                ResourceStrings.GetString(7972)
            MYcommand = New OleDbCommand(txtSelect, ConSql)
            mySqldrd = MYcommand.ExecuteReader
            Try
            If mySqldrd.Read = False Then
                mySqldrd.Close()
                result = item
            Else
                item.Ticks = CLng(mySqldrd.GetValue(0))
                item.Title = CStr(mySqldrd.GetValue(1))
                item.Subtitle = CStr(mySqldrd.GetValue(2))
                item.Summary = CStr(mySqldrd.GetValue(3))
                item.Notes = CStr(mySqldrd.GetValue(4))
                item.Footer = CStr(mySqldrd.GetValue(5))
                item.Prefix = CStr(mySqldrd.GetValue(6))
                item.Suffix = CStr(mySqldrd.GetValue(7))
                item.Separator = CStr(mySqldrd.GetValue(8))
                item.Header = CStr(mySqldrd.GetValue(9))
                item.Caption = CStr(mySqldrd.GetValue(10))
                item.Tooltip = CStr(mySqldrd.GetValue(11))
                item.Hint = CStr(mySqldrd.GetValue(12))
                item.Width = CDbl(mySqldrd.GetValue(13))
                item.Height = CDbl(mySqldrd.GetValue(14))
                item.Depth = CDbl(mySqldrd.GetValue(15))
                item.Scale = CDbl(mySqldrd.GetValue(16))
                item.Offset = CDbl(mySqldrd.GetValue(17))
                item.Source = CStr(mySqldrd.GetValue(18))
                item.Target = CStr(mySqldrd.GetValue(19))
                item.[Alias] = CStr(mySqldrd.GetValue(20))
                item.Tag = CStr(mySqldrd.GetValue(21))
                item.Key = CStr(mySqldrd.GetValue(22))
                mySqldrd.Close()
                result = item
            End If
            Finally
                mySqldrd.Close()
            End Try
            Return result
        End Function

        Public Shared Function ReadRecordDetail(ByVal record As Object) As StartupState
            Dim result As StartupState
            Dim item As StartupState
            Dim ConSql As OleDbConnection
            Dim txtSelect As String
            Dim MYcommand As OleDbCommand
            Dim mySqldrd As OleDbDataReader

            item = New StartupState()
            ConSql = AppCore.Settings2.Slot12.GetOleDbConnection()
            txtSelect = ResourceStrings.GetString(21388)
            txtSelect = txtSelect & ResourceStrings.GetString(21092) & SqlText(DirectCast(record, StartupState).Subtitle) &
                ResourceStrings.GetString(21122) & SqlText(DirectCast(record, StartupState).Title) &
                ResourceStrings.GetString(21148) & SqlText(DirectCast(record, StartupState).Summary) &
                ResourceStrings.GetString(21176) & SqlText(DirectCast(record, StartupState).Prefix) &
                ResourceStrings.GetString(21200) & SqlText(DirectCast(record, StartupState).Separator) &
                ResourceStrings.GetString(21224) & SqlText(DirectCast(record, StartupState).Header) &
                ResourceStrings.GetString(21248) & SqlText(DirectCast(record, StartupState).Caption) &
                ResourceStrings.GetString(21272) & SqlText(DirectCast(record, StartupState).Tooltip) &
                ResourceStrings.GetString(21296) & SqlText(DirectCast(record, StartupState).Hint) &
                ResourceStrings.GetString(7972)
            MYcommand = New OleDbCommand(txtSelect, ConSql)
            mySqldrd = MYcommand.ExecuteReader
            Try
            If mySqldrd.Read = False Then
                mySqldrd.Close()
                result = item
            Else
                item.Ticks = CLng(mySqldrd.GetValue(0))
                item.Title = CStr(mySqldrd.GetValue(1))
                item.Subtitle = CStr(mySqldrd.GetValue(2))
                item.Summary = CStr(mySqldrd.GetValue(3))
                item.Notes = CStr(mySqldrd.GetValue(4))
                item.Footer = CStr(mySqldrd.GetValue(5))
                item.Prefix = CStr(mySqldrd.GetValue(6))
                item.Suffix = CStr(mySqldrd.GetValue(7))
                item.Separator = CStr(mySqldrd.GetValue(8))
                item.Header = CStr(mySqldrd.GetValue(9))
                item.Caption = CStr(mySqldrd.GetValue(10))
                item.Tooltip = CStr(mySqldrd.GetValue(11))
                item.Hint = CStr(mySqldrd.GetValue(12))
                item.Width = CDbl(mySqldrd.GetValue(13))
                item.Height = CDbl(mySqldrd.GetValue(14))
                item.Depth = CDbl(mySqldrd.GetValue(15))
                item.Scale = CDbl(mySqldrd.GetValue(16))
                item.Offset = CDbl(mySqldrd.GetValue(17))
                item.Source = CStr(mySqldrd.GetValue(18))
                item.Target = CStr(mySqldrd.GetValue(19))
                item.[Alias] = CStr(mySqldrd.GetValue(20))
                item.Tag = CStr(mySqldrd.GetValue(21))
                item.Key = CStr(mySqldrd.GetValue(22))
                mySqldrd.Close()
                result = item
            End If
            Finally
                mySqldrd.Close()
            End Try
            Return result
        End Function

        Public Shared Function ReadRrRecord(ByVal record As Object) As StartupState
            Dim result As StartupState
            Dim item As StartupState
            Dim ConSql As OleDbConnection
            Dim txtSelect As String
            Dim MYcommand As OleDbCommand
            Dim mySqldrd As OleDbDataReader

            item = New StartupState()
            ConSql = AppCore.Settings2.Slot12.GetOleDbConnection()
            txtSelect = ResourceStrings.GetString(21388)
            txtSelect = txtSelect & ResourceStrings.GetString(21092) & SqlText(DirectCast(record, App.Reporting.ReportHeader).acye) &
                ResourceStrings.GetString(21122) & SqlText(DirectCast(record, App.Reporting.ReportHeader).Status) &
                ResourceStrings.GetString(21148) & SqlText(DirectCast(record, App.Reporting.ReportHeader).acyd) &
                ResourceStrings.GetString(21176) & SqlText(DirectCast(record, App.Reporting.ReportHeader).acyg) &
                ResourceStrings.GetString(21200) & SqlText(DirectCast(record, App.Reporting.ReportHeader).acyh) &
                ResourceStrings.GetString(21224) & SqlText(DirectCast(record, App.Reporting.ReportHeader).Source) &
                ResourceStrings.GetString(21248) & SqlText(DirectCast(record, App.Reporting.ReportHeader).acyp) &
                ResourceStrings.GetString(21272) & SqlText(DirectCast(record, App.Reporting.ReportHeader).Tag) &
                ResourceStrings.GetString(21296) & SqlText(DirectCast(record, App.Reporting.ReportHeader).acyk) &
                ResourceStrings.GetString(7972)
            MYcommand = New OleDbCommand(txtSelect, ConSql)
            mySqldrd = MYcommand.ExecuteReader
            Try
            If mySqldrd.Read = False Then
                mySqldrd.Close()
                result = item
            Else
                item.Ticks = CLng(mySqldrd.GetValue(0))
                item.Title = CStr(mySqldrd.GetValue(1))
                item.Subtitle = CStr(mySqldrd.GetValue(2))
                item.Summary = CStr(mySqldrd.GetValue(3))
                item.Notes = CStr(mySqldrd.GetValue(4))
                item.Footer = CStr(mySqldrd.GetValue(5))
                item.Prefix = CStr(mySqldrd.GetValue(6))
                item.Suffix = CStr(mySqldrd.GetValue(7))
                item.Separator = CStr(mySqldrd.GetValue(8))
                item.Header = CStr(mySqldrd.GetValue(9))
                item.Caption = CStr(mySqldrd.GetValue(10))
                item.Tooltip = CStr(mySqldrd.GetValue(11))
                item.Hint = CStr(mySqldrd.GetValue(12))
                item.Width = CDbl(mySqldrd.GetValue(13))
                item.Height = CDbl(mySqldrd.GetValue(14))
                item.Depth = CDbl(mySqldrd.GetValue(15))
                item.Scale = CDbl(mySqldrd.GetValue(16))
                item.Offset = CDbl(mySqldrd.GetValue(17))
                item.Source = CStr(mySqldrd.GetValue(18))
                item.Target = CStr(mySqldrd.GetValue(19))
                item.[Alias] = CStr(mySqldrd.GetValue(20))
                item.Tag = CStr(mySqldrd.GetValue(21))
                item.Key = CStr(mySqldrd.GetValue(22))
                mySqldrd.Close()
                result = item
            End If
            Finally
                mySqldrd.Close()
            End Try
            Return result
        End Function

        Public Shared Function ReadNcRecord(ByVal record As Object) As StartupState
            Dim result As StartupState
            Dim item As StartupState
            Dim ConSql As OleDbConnection
            Dim txtSelect As String
            Dim MYcommand As OleDbCommand
            Dim mySqldrd As OleDbDataReader

            item = New StartupState()
            ConSql = AppCore.Settings2.Slot12.GetOleDbConnection()
            txtSelect = ResourceStrings.GetString(21388)
            txtSelect = txtSelect & ResourceStrings.GetString(21092) & SqlText(DirectCast(record, App.Timestamps.TimeStamps).Title) &
                ResourceStrings.GetString(21122) & SqlText(DirectCast(record, App.Timestamps.TimeStamps).Header) &
                ResourceStrings.GetString(21148) & SqlText(DirectCast(record, App.Timestamps.TimeStamps).Caption) &
                ResourceStrings.GetString(21176) & SqlText(DirectCast(record, App.Timestamps.TimeStamps).Footer) &
                ResourceStrings.GetString(21200) & SqlText(DirectCast(record, App.Timestamps.TimeStamps).Note) &
                ResourceStrings.GetString(21224) & SqlText(DirectCast(record, App.Timestamps.TimeStamps).Tag) &
                ResourceStrings.GetString(21248) & SqlText(DirectCast(record, App.Timestamps.TimeStamps).Source) &
                ResourceStrings.GetString(21272) & SqlText(DirectCast(record, App.Timestamps.TimeStamps).Comment) &
                ResourceStrings.GetString(21296) & SqlText(DirectCast(record, App.Timestamps.TimeStamps).Description) &
                ResourceStrings.GetString(7972)
            MYcommand = New OleDbCommand(txtSelect, ConSql)
            mySqldrd = MYcommand.ExecuteReader
            Try
            If mySqldrd.Read = False Then
                mySqldrd.Close()
                result = item
            Else
                item.Ticks = CLng(mySqldrd.GetValue(0))
                item.Title = CStr(mySqldrd.GetValue(1))
                item.Subtitle = CStr(mySqldrd.GetValue(2))
                item.Summary = CStr(mySqldrd.GetValue(3))
                item.Notes = CStr(mySqldrd.GetValue(4))
                item.Footer = CStr(mySqldrd.GetValue(5))
                item.Prefix = CStr(mySqldrd.GetValue(6))
                item.Suffix = CStr(mySqldrd.GetValue(7))
                item.Separator = CStr(mySqldrd.GetValue(8))
                item.Header = CStr(mySqldrd.GetValue(9))
                item.Caption = CStr(mySqldrd.GetValue(10))
                item.Tooltip = CStr(mySqldrd.GetValue(11))
                item.Hint = CStr(mySqldrd.GetValue(12))
                item.Width = CDbl(mySqldrd.GetValue(13))
                item.Height = CDbl(mySqldrd.GetValue(14))
                item.Depth = CDbl(mySqldrd.GetValue(15))
                item.Scale = CDbl(mySqldrd.GetValue(16))
                item.Offset = CDbl(mySqldrd.GetValue(17))
                item.Source = CStr(mySqldrd.GetValue(18))
                item.Target = CStr(mySqldrd.GetValue(19))
                item.[Alias] = CStr(mySqldrd.GetValue(20))
                item.Tag = CStr(mySqldrd.GetValue(21))
                item.Key = CStr(mySqldrd.GetValue(22))
                mySqldrd.Close()
                result = item
            End If
            Finally
                mySqldrd.Close()
            End Try
            Return result
        End Function

        Public Shared Function InsertRecord(ByVal record As Object) As Boolean
            Dim sqlcom As String
            Dim parms As OleDbParameter()
            Dim ConSql As OleDbConnection
            Dim MYcommand As OleDbCommand

            sqlcom = ResourceStrings.GetString(21592)
            parms = New OleDbParameter() {
                New OleDbParameter(ResourceStrings.GetString(22014), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22026), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22040), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22054), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22068), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22080), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22090), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22104), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22114), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22124), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22134), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22144), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22154), OleDbType.Decimal),
                New OleDbParameter(ResourceStrings.GetString(22166), OleDbType.Decimal),
                New OleDbParameter(ResourceStrings.GetString(22178), OleDbType.Decimal),
                New OleDbParameter(ResourceStrings.GetString(22188), OleDbType.Decimal),
                New OleDbParameter(ResourceStrings.GetString(22198), OleDbType.Decimal),
                New OleDbParameter(ResourceStrings.GetString(22208), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22218), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22230), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22240), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22254), OleDbType.VarChar)}
            ConSql = AppCore.Settings2.Slot12.GetOleDbConnection()
            MYcommand = New OleDbCommand(sqlcom, ConSql)
            If parms IsNot Nothing Then
                MYcommand.Parameters.AddRange(parms)
            End If
            parms(0).Value = DirectCast(record, StartupState).Title
            parms(1).Value = DirectCast(record, StartupState).Subtitle
            parms(2).Value = DirectCast(record, StartupState).Summary
            parms(3).Value = DirectCast(record, StartupState).Notes
            parms(4).Value = DirectCast(record, StartupState).Footer
            parms(5).Value = DirectCast(record, StartupState).Prefix
            parms(6).Value = DirectCast(record, StartupState).Suffix
            parms(7).Value = DirectCast(record, StartupState).Separator
            parms(8).Value = DirectCast(record, StartupState).Header
            parms(9).Value = DirectCast(record, StartupState).Caption
            parms(10).Value = DirectCast(record, StartupState).Tooltip
            parms(11).Value = DirectCast(record, StartupState).Hint
            parms(12).Value = DirectCast(record, StartupState).Width
            parms(13).Value = DirectCast(record, StartupState).Height
            parms(14).Value = DirectCast(record, StartupState).Depth
            parms(15).Value = DirectCast(record, StartupState).Scale
            parms(16).Value = DirectCast(record, StartupState).Offset
            parms(17).Value = DirectCast(record, StartupState).Source
            parms(18).Value = DirectCast(record, StartupState).Target
            parms(19).Value = DirectCast(record, StartupState).[Alias]
            parms(20).Value = DirectCast(record, StartupState).Tag
            parms(21).Value = DirectCast(record, StartupState).Key
            If MYcommand.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Shared Function UpdateRecord(ByVal record As Object, ByVal oldRecord As Object) As Boolean
            Dim sqlcom As String
            Dim parms As OleDbParameter()
            Dim ConSql As OleDbConnection
            Dim MYcommand As OleDbCommand

            sqlcom = ResourceStrings.GetString(22264)
            sqlcom = sqlcom & ResourceStrings.GetString(21092) & SqlText(DirectCast(oldRecord, StartupState).Subtitle) &
                ResourceStrings.GetString(21122) & SqlText(DirectCast(oldRecord, StartupState).Title) &
                ResourceStrings.GetString(21148) & SqlText(DirectCast(oldRecord, StartupState).Summary) &
                ResourceStrings.GetString(21176) & SqlText(DirectCast(oldRecord, StartupState).Prefix) &
                ResourceStrings.GetString(21200) & SqlText(DirectCast(oldRecord, StartupState).Separator) &
                ResourceStrings.GetString(21224) & SqlText(DirectCast(oldRecord, StartupState).Header) &
                ResourceStrings.GetString(21248) & SqlText(DirectCast(oldRecord, StartupState).Caption) &
                ResourceStrings.GetString(21272) & SqlText(DirectCast(oldRecord, StartupState).Tooltip) &
                ResourceStrings.GetString(21296) & SqlText(DirectCast(oldRecord, StartupState).Hint) &
                ResourceStrings.GetString(7972)
            parms = New OleDbParameter() {
                New OleDbParameter(ResourceStrings.GetString(22014), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22026), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22040), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22054), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22068), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22080), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22090), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22104), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22114), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22124), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22134), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22144), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22154), OleDbType.Decimal),
                New OleDbParameter(ResourceStrings.GetString(22166), OleDbType.Decimal),
                New OleDbParameter(ResourceStrings.GetString(22178), OleDbType.Decimal),
                New OleDbParameter(ResourceStrings.GetString(22188), OleDbType.Decimal),
                New OleDbParameter(ResourceStrings.GetString(22198), OleDbType.Decimal),
                New OleDbParameter(ResourceStrings.GetString(22208), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22218), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22230), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22240), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(22254), OleDbType.VarChar)}
            ConSql = AppCore.Settings2.Slot12.GetOleDbConnection()
            MYcommand = New OleDbCommand(sqlcom, ConSql)
            If parms IsNot Nothing Then
                MYcommand.Parameters.AddRange(parms)
            End If
            parms(0).Value = DirectCast(record, StartupState).Title
            parms(1).Value = DirectCast(record, StartupState).Subtitle
            parms(2).Value = DirectCast(record, StartupState).Summary
            parms(3).Value = DirectCast(record, StartupState).Notes
            parms(4).Value = DirectCast(record, StartupState).Footer
            parms(5).Value = DirectCast(record, StartupState).Prefix
            parms(6).Value = DirectCast(record, StartupState).Suffix
            parms(7).Value = DirectCast(record, StartupState).Separator
            parms(8).Value = DirectCast(record, StartupState).Header
            parms(9).Value = DirectCast(record, StartupState).Caption
            parms(10).Value = DirectCast(record, StartupState).Tooltip
            parms(11).Value = DirectCast(record, StartupState).Hint
            parms(12).Value = DirectCast(record, StartupState).Width
            parms(13).Value = DirectCast(record, StartupState).Height
            parms(14).Value = DirectCast(record, StartupState).Depth
            parms(15).Value = DirectCast(record, StartupState).Scale
            parms(16).Value = DirectCast(record, StartupState).Offset
            parms(17).Value = DirectCast(record, StartupState).Source
            parms(18).Value = DirectCast(record, StartupState).Target
            parms(19).Value = DirectCast(record, StartupState).[Alias]
            parms(20).Value = DirectCast(record, StartupState).Tag
            parms(21).Value = DirectCast(record, StartupState).Key
            If MYcommand.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Shared Function ExecuteStatement(ByVal sName As Object) As Boolean
            Dim sqlcom As String
            Dim ConSql As OleDbConnection
            Dim MYcommand As OleDbCommand

            sqlcom = ResourceStrings.GetString(22674) & SqlText(sName) & ResourceStrings.GetString(7972)
            ConSql = AppCore.Settings2.Slot12.GetOleDbConnection()
            MYcommand = New OleDbCommand(sqlcom, ConSql)
            If MYcommand.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Shared Function ExecuteRecordStatement(ByVal record As Object) As Boolean
            Dim sqlcom As String
            Dim ConSql As OleDbConnection
            Dim MYcommand As OleDbCommand

            sqlcom = ResourceStrings.GetString(22732)
            sqlcom = sqlcom & ResourceStrings.GetString(21092) & SqlText(DirectCast(record, StartupState).Subtitle) &
                ResourceStrings.GetString(21122) & SqlText(DirectCast(record, StartupState).Title) &
                ResourceStrings.GetString(21148) & SqlText(DirectCast(record, StartupState).Summary) &
                ResourceStrings.GetString(21176) & SqlText(DirectCast(record, StartupState).Prefix) &
                ResourceStrings.GetString(21200) & SqlText(DirectCast(record, StartupState).Separator) &
                ResourceStrings.GetString(21224) & SqlText(DirectCast(record, StartupState).Header) &
                ResourceStrings.GetString(21248) & SqlText(DirectCast(record, StartupState).Caption) &
                ResourceStrings.GetString(21272) & SqlText(DirectCast(record, StartupState).Tooltip) &
                ResourceStrings.GetString(21296) & SqlText(DirectCast(record, StartupState).Hint) &
                ResourceStrings.GetString(7972)
            ConSql = AppCore.Settings2.Slot12.GetOleDbConnection()
            MYcommand = New OleDbCommand(sqlcom, ConSql)
            If MYcommand.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function
        Private Shared Function SqlText(ByVal value As Object) As String
            Return Replace(Convert.ToString(value), "'", "''")
        End Function
    End Class
End Namespace
