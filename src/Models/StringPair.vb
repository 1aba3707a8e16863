Namespace Models
''' <summary>
''' 一对字符串，用于排序
''' </summary>
Friend Class StringPair
    ''' <summary>
    ''' 第一项
    ''' </summary>
    Public Property First As String
    ''' <summary>
    ''' 第二项
    ''' </summary>
    Public Property Second As String

    Sub New()
    End Sub

    ''' <summary>
    ''' First holds the numeric sort key and Second the text key, as SortComparer reads them.
    ''' </summary>
    Sub New(firstValue As String, secondValue As String)
        Me.First = firstValue
        Me.Second = secondValue
    End Sub

End Class
End Namespace
