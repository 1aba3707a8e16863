' Stand-in for System.Data.OleDb (see OleDbConnection.vb): the parameter types the code names.
Namespace System.Data.OleDb
    Public Enum OleDbType
        VarChar = 1
        [Decimal]
        DBTimeStamp
    End Enum
End Namespace
