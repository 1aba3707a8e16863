Namespace Collections
Friend Class ValueCollection
	Inherits CollectionBase
	Private owner As DataBinding.DataSourceAdapter
	Private cls As Object
	Public Sub New(ByVal owner As DataBinding.DataSourceAdapter, ByVal cls As Object)
		Me.owner = owner
		Me.cls = cls
	End Sub

#Region "属性"
	''' <summary>
	''' Returns the object given to the constructor, not an entry from the stored list.
	''' </summary>
	Public ReadOnly Property GetValue() As Object
		Get
			Return Me.cls
		End Get
	End Property
	''' <summary>
	''' Reads straight from the base list, so an index outside 0 to Count-1 throws
	''' ArgumentOutOfRangeException.
	''' </summary>
	Default Public ReadOnly Property GetItemAt(ByVal index As Integer) As Object
		Get
			Return List(index)
		End Get
	End Property
#End Region
#Region "方法"

	''' <summary>
	''' Nothing is looked up first, so passing the same object twice stores it twice.
	''' </summary>
	Public Function IndexOfValue(ByVal navBarKid As Object) As Integer
		' Appends the item and returns the index it was stored at.
		Return List.Add(navBarKid)
	End Function

#End Region
End Class
End Namespace
