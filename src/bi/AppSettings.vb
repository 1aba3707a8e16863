Namespace bi
''' <summary>
''' One row of the local shop and staff table (9 columns, read by Database.OleDbRecordAccess):
''' the logged-in operator that Settings2.Slot09 holds. gwf is the name, gwh the login password,
''' and gwk/gwi the pair every permission check passes.
''' </summary>
Friend Class AppSettings
    Public gwd As Long
    Public gwe As String
    Public gwf As String
    Public gwg As String
    Public gwh As String
    Public gwi As String
    Public gwj As String
    Public gwk As String
    Public gwl As String

    Sub New()
        gwd = 0
        gwe = ""
        gwf = ""
        gwg = ""
        gwh = ""
        gwi = ""
        gwj = ""
        gwk = ""
        gwl = ""
    End Sub
End Class
End Namespace
