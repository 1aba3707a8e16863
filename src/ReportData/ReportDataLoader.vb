' Reads and writes rows of the charge and chargedetail tables through OleDb, for reports keyed by
' bill identity, customer id and bill date. Every method takes its connection from
' AppCore.Settings2.Slot12.GetOleDbConnection and builds SQL as text, doubling single quotes in
' string keys and writing picker dates as #yyyy-MM-dd# literals. The three table loaders pass
' their SQL to FillTable, which fills a DataSet and returns the named table. The reader methods
' copy columns by position into TimestampRecord objects, and InsertRecord and UpdateRecord bind 23
' positional parameters.
Namespace ReportData
  Friend Class ReportDataLoader

    ''' <summary>
    ''' Returns the charge rows whose billdate lies between the dates of two DateTimePicker
    ''' controls, with both ends included. The arguments are untyped and cast to DateTimePicker, so
    ''' passing anything else throws InvalidCastException. Format keeps only the date part of each
    ''' picker value.
    ''' </summary>
    Public Shared Function LoadTableByDateRange(starttime, endtime) As DataTable
      Dim dt As DataTable
      Dim accessorders As String
      Dim orderscon As OleDb.OleDbConnection
      Dim tablename As String
      orderscon = AppCore.Settings2.Slot12.GetOleDbConnection
      accessorders = "SELECT charge.* FROM charge where billdate>=#" & Format(CType(starttime, DateTimePicker).Value, "yyyy-MM-dd") & "# and billdate<=#" & Format(CType(endtime, DateTimePicker).Value, "yyyy-MM-dd") & "#"
      ' The name only labels the DataTable inside the DataSet, and FillTable looks the table up
      ' again by this same name.
      tablename = "charge"
      dt = FillTable(accessorders, tablename, orderscon)
      Return dt
    End Function
    ''' <summary>
    ''' Uses the same date window as LoadTableByDateRange but reads chargedetail and keeps only the
    ''' lines of one bill. billnumber must already be a String, because DirectCast does not convert
    ''' other types. The result table is still named charge.
    ''' </summary>
    Public Shared Function LoadTableByDateRangeAndFilter(starttime, endtime, billnumber) As DataTable
      Dim dt As DataTable
      Dim accessorders As String
      Dim orderscon As OleDb.OleDbConnection
      Dim tablename As String
      orderscon = AppCore.Settings2.Slot12.GetOleDbConnection
      ' Replace doubles each single quote, so a key such as ab'c is sent as 'ab''c' and stays one
      ' string literal.
      accessorders = "SELECT chargedetail.* FROM chargedetail where billidentity='" & Replace(DirectCast(billnumber, String), "'", "''") & "' and billdate>=#" & Format(CType(starttime, DateTimePicker).Value, "yyyy-MM-dd") & "# and billdate<=#" & Format(CType(endtime, DateTimePicker).Value, "yyyy-MM-dd") & "#"
      tablename = "charge"
      dt = FillTable(accessorders, tablename, orderscon)
      Return dt
    End Function
    ''' <summary>
    ''' Joins chargedetail to base_goodsinfo on goodsid so each detail line also carries goodsname.
    ''' The inner join drops lines whose goodsid has no match in base_goodsinfo.
    ''' </summary>
    Public Shared Function LoadFilteredTable(starttime, endtime, billnumber) As DataTable
      Dim dt As DataTable
      Dim accessorders As String
      Dim orderscon As OleDb.OleDbConnection
      Dim tablename As String
      orderscon = AppCore.Settings2.Slot12.GetOleDbConnection
      accessorders = "SELECT chargedetail.*,base_goodsinfo.goodsname FROM chargedetail,base_goodsinfo WHERE chargedetail.goodsid=base_goodsinfo.goodsid and chargedetail.billidentity='" & Replace(DirectCast(billnumber, String), "'", "''") & "' and chargedetail.billdate>=#" & Format(CType(starttime, DateTimePicker).Value, "yyyy-MM-dd") & "# and billdate<=#" & Format(CType(endtime, DateTimePicker).Value, "yyyy-MM-dd") & "#"
      tablename = "charge"
      dt = FillTable(accessorders, tablename, orderscon)
      Return dt
    End Function
    ''' <summary>
    ''' Sums totalamount, realcash and debt over one customer's charge rows in the date window. The
    ''' sums go into Delta, Zeta and Eta of a new TimestampRecord, and its other fields stay as
    ''' constructed.
    ''' </summary>
    Public Shared Function ReadRecord(DTP1_Value, DTP2_Value, customerid) As Timestamps.TimestampRecord
      Dim sr As New Timestamps.TimestampRecord
      Dim accapplies As String
      Dim conapplies As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection
      Dim Rapplies As OleDb.OleDbDataReader = Nothing
      accapplies = "select sum(totalamount) as totalamountall,sum(realcash) as realcashall,sum(debt) as debtall from charge where customerid='" & Replace(DirectCast(customerid, String), "'", "''") & "' and billdate>=#" & Format(CType(DTP1_Value, DateTimePicker).Value, "yyyy-MM-dd") & "# and billdate<=#" & Format(CType(DTP2_Value, DateTimePicker).Value, "yyyy-MM-dd") & "#"
      Dim Capplies As OleDb.OleDbCommand = New OleDb.OleDbCommand(accapplies, conapplies)
      ' ExecuteReader needs an open connection, so the connection returned by GetOleDbConnection
      ' must already be open here.
      Rapplies = Capplies.ExecuteReader
      ' An aggregate query without GROUP BY returns one row even when no charge row matches, and
      ' in that case the sums are null.
      If Rapplies.Read Then
        ' Each field has its own Try, so a value that cannot be assigned, such as a null sum,
        ' leaves only that field unset while the following fields are still read.
        Try
          sr.Delta = Rapplies.GetValue(0)
        Catch ex As Exception

        End Try
        Try
          sr.Zeta = Rapplies.GetValue(1)
        Catch ex As Exception

        End Try
        Try
          sr.Eta = Rapplies.GetValue(2)
        Catch ex As Exception

        End Try
        ' The reader is closed on both paths, so no reader stays open after the method returns.
        Rapplies.Close()
        Return sr
      End If
      Rapplies.Close()
      Return sr
    End Function
    ''' <summary>
    ''' Runs a SELECT through an OleDbDataAdapter and returns the table that Fill created under
    ''' tablename. Fill opens a closed connection for the call and closes it again. Any exception is
    ''' caught, and the caller then gets the DataTable created at the start, which has no columns
    ''' and no rows.
    ''' </summary>
    Public Shared Function FillTable(accessorders, tablename, con) As DataTable
      Dim adapterorders As New OleDb.OleDbDataAdapter
      Dim datasetorders As New DataSet
      Dim dt As New DataTable
      Dim sqlstr As String = DirectCast(accessorders, String)
      Dim cmdorders As New OleDb.OleDbCommand(sqlstr, CType(con, OleDb.OleDbConnection))
      Try
        adapterorders.SelectCommand = cmdorders
        adapterorders.Fill(datasetorders, DirectCast(tablename, String))
        dt = datasetorders.Tables(DirectCast(tablename, String))
        Return dt
      Catch ex As Exception
        Return dt
      End Try
    End Function
    ''' <summary>
    ''' Returns True when at least one charge row has this bill identity. Only the first row is
    ''' read, so duplicate rows do not change the result.
    ''' </summary>
    Public Shared Function RecordExists(billnumber) As Boolean
      Dim conapplies As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection
      Dim accapplies As String = "select billidentity from charge where billidentity='" & Replace(DirectCast(billnumber, String), "'", "''") & "'"
      Dim Capplies As OleDb.OleDbCommand = New OleDb.OleDbCommand(accapplies, conapplies)
      Dim Rapplies As OleDb.OleDbDataReader = Capplies.ExecuteReader
      If Rapplies.Read Then
        Rapplies.Close()
        Return True
      End If
      Rapplies.Close()
      Return False
    End Function
    ''' <summary>
    ''' Loads every charge row of one customer into dataproducts and grows the array by one element
    ''' per row. Through ByRef the caller's variable receives the resized array. Returns True only
    ''' if at least one row was found.
    ''' </summary>
    Public Shared Function LoadRecords(ByRef dataproducts() As Timestamps.TimestampRecord, ByVal optionterm As Object) As Boolean
      Dim conproduct As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection
      Dim accproduct As String = "select billidentity,totalamount,realcash,debt from charge where customerid='" & Replace(DirectCast(optionterm, String), "'", "''") & "'"
      Dim Cproduct As OleDb.OleDbCommand = New OleDb.OleDbCommand(accproduct, conproduct)
      Dim Rproduct As OleDb.OleDbDataReader = Cproduct.ExecuteReader
      ' g starts at 0 and is incremented before use, so rows land at indexes 1 to n and index 0 is
      ' not written here. For example, three rows give an array with upper bound 3.
      Dim g As Int64 = 0
      If Rproduct.HasRows Then
        Do While Rproduct.Read
          g = g + 1
          ' ReDim Preserve copies the existing elements into the new array, so rows read earlier
          ' survive each resize.
          ReDim Preserve dataproducts(g)
          dataproducts(g) = New Timestamps.TimestampRecord
          ' billidentity goes to Owner, totalamount to Delta, realcash to Epsilon and debt to
          ' Zeta. This layout differs from the field layout ReadRecord uses for its sums.
          dataproducts(g).Owner = Rproduct.GetValue(0)
          dataproducts(g).Delta = Rproduct.GetValue(1)
          dataproducts(g).Epsilon = Rproduct.GetValue(2)
          dataproducts(g).Zeta = Rproduct.GetValue(3)
        Loop
        Rproduct.Close()
        Return True
      End If
      ' With no rows, ReDim never runs and the array stays exactly as the caller passed it.
      Rproduct.Close()
      Return False
    End Function
    ''' <summary>
    ''' Reads the first charge row with this bill identity into a TimestampRecord by column
    ''' position, so the record's layout follows the physical column order of charge. When no row
    ''' matches, an empty new record is returned.
    ''' </summary>
    Public Shared Function ReadDetailRecord(billnumber) As Timestamps.TimestampRecord
      Dim p11printable As New Timestamps.TimestampRecord
      Dim conapplies As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection
      Dim accapplies As String = "select * from charge where billidentity='" & Replace(DirectCast(billnumber, String), "'", "''") & "'"
      Dim Capplies As OleDb.OleDbCommand = New OleDb.OleDbCommand(accapplies, conapplies)
      Dim Rapplies As OleDb.OleDbDataReader = Capplies.ExecuteReader
      If Rapplies.Read Then
        ' Ordinals 0 to 23 are copied in order. Column 0 goes to Ticks, and columns 1 to 23 fill
        ' the same fields that UpdateRecord writes back, in the same order.
        p11printable.Ticks = Rapplies.GetValue(0)
        p11printable.CreatedAt = Rapplies.GetValue(1)
        p11printable.Title = Rapplies.GetValue(2)
        p11printable.Description = Rapplies.GetValue(3)
        p11printable.Prefix = Rapplies.GetValue(4)
        p11printable.Reference = Rapplies.GetValue(5)
        p11printable.Category = Rapplies.GetValue(6)
        p11printable.Owner = Rapplies.GetValue(7)
        p11printable.Label = Rapplies.GetValue(8)
        p11printable.Note = Rapplies.GetValue(9)
        p11printable.Comment = Rapplies.GetValue(10)
        p11printable.Summary = Rapplies.GetValue(11)
        p11printable.Tag = Rapplies.GetValue(12)
        p11printable.Remark = Rapplies.GetValue(13)
        p11printable.Alpha = Rapplies.GetValue(14)
        p11printable.Beta = Rapplies.GetValue(15)
        p11printable.Gamma = Rapplies.GetValue(16)
        p11printable.Delta = Rapplies.GetValue(17)
        p11printable.Marker = Rapplies.GetValue(18)
        p11printable.Epsilon = Rapplies.GetValue(19)
        p11printable.Zeta = Rapplies.GetValue(20)
        p11printable.Eta = Rapplies.GetValue(21)
        p11printable.Source = Rapplies.GetValue(22)
        p11printable.Status = Rapplies.GetValue(23)
        Rapplies.Close()
        Return p11printable
      End If
      Rapplies.Close()
      Return p11printable
    End Function
    ''' <summary>
    ''' Inserts one charge row from record, which is cast to App.Reporting.ReportHeader. Returns
    ''' True when a row was added.
    ''' </summary>
    Public Shared Function InsertRecord(record) As Boolean
      ' The statement names no columns, so the placeholders are filled in the column order of the
      ' charge table itself.
      Dim accinsert As String = "insert into charge values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
      ' OleDb binds ? placeholders by position and ignores the @p names, so the array order alone
      ' pairs each value with its column. Index 0 is DBTimeStamp, indexes 13 to 16 and 18 to 20
      ' are Decimal, and the rest are VarChar.
      Dim paras() As OleDb.OleDbParameter = {New OleDb.OleDbParameter("@p0", OleDb.OleDbType.DBTimeStamp), New OleDb.OleDbParameter("@p1", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p2", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p3", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p4", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p5", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p6", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p7", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p8", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p9", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p10", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p11", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p12", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p13", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("@p14", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("@p15", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("@p16", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("@p17", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p18", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("@p19", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("@p20", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("@p21", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p22", OleDb.OleDbType.VarChar)}
      Dim coninsert As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection
      Dim Cinsert As OleDb.OleDbCommand = New OleDb.OleDbCommand(accinsert, coninsert)
      If Not paras Is Nothing Then
        ' The parameters are added before their values are set. This works because the collection
        ' holds the same parameter objects that are filled in below.
        Cinsert.Parameters.AddRange(paras)
      End If
      paras(0).Value = CType(record, App.Reporting.ReportHeader).Timestamp
      paras(1).Value = CType(record, App.Reporting.ReportHeader).Label
      paras(2).Value = CType(record, App.Reporting.ReportHeader).acya
      paras(3).Value = CType(record, App.Reporting.ReportHeader).acyb
      paras(4).Value = CType(record, App.Reporting.ReportHeader).acyc
      paras(5).Value = CType(record, App.Reporting.ReportHeader).acyd
      paras(6).Value = CType(record, App.Reporting.ReportHeader).acye
      paras(7).Value = CType(record, App.Reporting.ReportHeader).Status
      paras(8).Value = CType(record, App.Reporting.ReportHeader).acyg
      paras(9).Value = CType(record, App.Reporting.ReportHeader).acyh
      paras(10).Value = CType(record, App.Reporting.ReportHeader).Source
      paras(11).Value = CType(record, App.Reporting.ReportHeader).Tag
      paras(12).Value = CType(record, App.Reporting.ReportHeader).acyk
      paras(13).Value = CType(record, App.Reporting.ReportHeader).acyl
      paras(14).Value = CType(record, App.Reporting.ReportHeader).acym
      paras(15).Value = CType(record, App.Reporting.ReportHeader).acyn
      paras(16).Value = CType(record, App.Reporting.ReportHeader).acyo
      paras(17).Value = CType(record, App.Reporting.ReportHeader).acyp
      paras(18).Value = CType(record, App.Reporting.ReportHeader).Ratio
      paras(19).Value = CType(record, App.Reporting.ReportHeader).acyr
      paras(20).Value = CType(record, App.Reporting.ReportHeader).acys
      paras(21).Value = CType(record, App.Reporting.ReportHeader).acyt
      paras(22).Value = CType(record, App.Reporting.ReportHeader).Banner
      ' ExecuteNonQuery returns the number of rows affected, and a failing statement throws an
      ' exception rather than returning 0.
      If Cinsert.ExecuteNonQuery > 0 Then
        Return True
      Else
        Return False
      End If
    End Function
    ''' <summary>
    ''' Sets billdate, billidentity and field2 to field22 on the charge rows whose billidentity
    ''' equals record.Title. Title is used both in the WHERE text and as the new billidentity value,
    ''' so this call cannot rename a bill. Returns True when at least one row was updated.
    ''' </summary>
    Public Shared Function UpdateRecord(record) As Boolean
      Dim accupdate As String = "update charge set billdate=?,billidentity=?,field2=?,field3=?,field4=?,field5=?,field6=?,field7=?,field8=?,field9=?,field10=?,field11=?,field12=?,field13=?,field14=?,field15=?,field16=?,field17=?,field18=?,field19=?,field20=?,field21=?,field22=? where billidentity='" & Replace(CType(record, Timestamps.TimestampRecord).Title, "'", "''") & "'"
      Dim paras() As OleDb.OleDbParameter = {New OleDb.OleDbParameter("@p0", OleDb.OleDbType.DBTimeStamp), New OleDb.OleDbParameter("@p1", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p2", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p3", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p4", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p5", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p6", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p7", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p8", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p9", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p10", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p11", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p12", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p13", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("@p14", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("@p15", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("@p16", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("@p17", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p18", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("@p19", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("@p20", OleDb.OleDbType.Decimal), New OleDb.OleDbParameter("@p21", OleDb.OleDbType.VarChar), New OleDb.OleDbParameter("@p22", OleDb.OleDbType.VarChar)}
      Dim conupdate As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection
      Dim Cupdate As OleDb.OleDbCommand = New OleDb.OleDbCommand(accupdate, conupdate)
      If Not paras Is Nothing Then
        Cupdate.Parameters.AddRange(paras)
      End If
      ' Values follow the order of the SET list: CreatedAt goes to billdate, Title to
      ' billidentity, and Description through Status to field2 through field22. The WHERE clause
      ' is literal text, so these 23 values are the only bound parameters.
      paras(0).Value = CType(record, Timestamps.TimestampRecord).CreatedAt
      paras(1).Value = CType(record, Timestamps.TimestampRecord).Title
      paras(2).Value = CType(record, Timestamps.TimestampRecord).Description
      paras(3).Value = CType(record, Timestamps.TimestampRecord).Prefix
      paras(4).Value = CType(record, Timestamps.TimestampRecord).Reference
      paras(5).Value = CType(record, Timestamps.TimestampRecord).Category
      paras(6).Value = CType(record, Timestamps.TimestampRecord).Owner
      paras(7).Value = CType(record, Timestamps.TimestampRecord).Label
      paras(8).Value = CType(record, Timestamps.TimestampRecord).Note
      paras(9).Value = CType(record, Timestamps.TimestampRecord).Comment
      paras(10).Value = CType(record, Timestamps.TimestampRecord).Summary
      paras(11).Value = CType(record, Timestamps.TimestampRecord).Tag
      paras(12).Value = CType(record, Timestamps.TimestampRecord).Remark
      paras(13).Value = CType(record, Timestamps.TimestampRecord).Alpha
      paras(14).Value = CType(record, Timestamps.TimestampRecord).Beta
      paras(15).Value = CType(record, Timestamps.TimestampRecord).Gamma
      paras(16).Value = CType(record, Timestamps.TimestampRecord).Delta
      paras(17).Value = CType(record, Timestamps.TimestampRecord).Marker
      paras(18).Value = CType(record, Timestamps.TimestampRecord).Epsilon
      paras(19).Value = CType(record, Timestamps.TimestampRecord).Zeta
      paras(20).Value = CType(record, Timestamps.TimestampRecord).Eta
      paras(21).Value = CType(record, Timestamps.TimestampRecord).Source
      paras(22).Value = CType(record, Timestamps.TimestampRecord).Status
      If Cupdate.ExecuteNonQuery > 0 Then
        Return True
      Else
        Return False
      End If
    End Function
    ''' <summary>
    ''' Deletes every charge row with this bill identity and returns True when at least one was
    ''' removed. This statement touches only the charge table, so chargedetail rows are left as they
    ''' are.
    ''' </summary>
    Public Shared Function RemoveRecord(billnumber) As Boolean
      Dim accdelete As String = "delete from charge where billidentity='" & Replace(DirectCast(billnumber, String), "'", "''") & "'"
      Dim condelete As OleDb.OleDbConnection = AppCore.Settings2.Slot12.GetOleDbConnection
      Dim Cdelete As OleDb.OleDbCommand = New OleDb.OleDbCommand(accdelete, condelete)
      If Cdelete.ExecuteNonQuery > 0 Then
        Return True
      Else
        Return False
      End If
    End Function

  End Class
End Namespace
