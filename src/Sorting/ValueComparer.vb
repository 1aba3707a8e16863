' Compares ValueCollection items by the value each one returns from GetValue. The actual ordering
' is left to the comparer passed to the constructor.
Namespace Sorting
    Friend Class ValueComparer
        Implements IComparer
#Region "内部属性"
        Private comparer As IComparer
#End Region
#Region "构造"
        Public Sub New(ByVal comparer As IComparer)
            Me.comparer = comparer
        End Sub
#End Region
#Region "接口实现IComparer.Compare"
        Public Function Compare(ByVal first As Object, ByVal second As Object) As Integer Implements IComparer.Compare
            Dim x As Global.Collections.ValueCollection
            Dim y As Global.Collections.ValueCollection
            ' Both arguments must be ValueCollection instances, or DirectCast throws.
            x = DirectCast(first, Global.Collections.ValueCollection)
            y = DirectCast(second, Global.Collections.ValueCollection)
            Return Me.comparer.Compare(x.GetValue, y.GetValue)
        End Function
#End Region
    End Class
End Namespace
