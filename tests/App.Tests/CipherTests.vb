Imports System.ComponentModel

Public Class CipherTests
    <Fact>
    Public Sub TripleDesRoundTripsAndDependsOnKey()
        Dim cipher As New Crypto.StringCipher("店长")
        Dim sealed As String = cipher.Encrypt("管理员 123")
        Assert.NotEqual("管理员 123", sealed)
        Assert.Equal("管理员 123", cipher.Decrypt(sealed))
        Assert.NotEqual(sealed, New Crypto.StringCipher("店员").Encrypt("管理员 123"))
    End Sub

    <Fact>
    Public Sub DesGivesHexAndRoundTrips()
        Dim cipher As New Crypto.StringCipher("")
        Dim sealed As String = cipher.EncryptWithDes("13800000000", "13800000000")
        Assert.Matches("^[0-9a-f]+$", sealed)
        Assert.Equal("13800000000", cipher.DecryptWithDes(sealed, "13800000000"))
        Assert.ThrowsAny(Of Exception)(Function() cipher.DecryptWithDes(sealed, "other"))
    End Sub
End Class

Public Class ComparerTests
    <Fact>
    Public Sub DataRowComparerSortsByColumnTextBothWays()
        Dim table As New DataTable()
        table.Columns.Add("a")
        table.Columns.Add("b")
        table.Rows.Add("1", "b")
        table.Rows.Add("2", DBNull.Value)
        table.Rows.Add("3", "a")
        Dim rows As DataRow() = table.Select()
        Array.Sort(rows, New DataRowSorting.DataRowComparer(1, ListSortDirection.Ascending))
        Assert.Equal({"2", "3", "1"}, rows.Select(Function(r) CStr(r(0))).ToArray())
        Array.Sort(rows, New DataRowSorting.DataRowComparer(1, ListSortDirection.Descending))
        Assert.Equal({"1", "3", "2"}, rows.Select(Function(r) CStr(r(0))).ToArray())
    End Sub
End Class
