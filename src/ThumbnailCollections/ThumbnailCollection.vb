' Wraps a combo box's item list so thumbnails can be added, found, inserted, removed, counted and
' read by index. Every operation forwards to the ComboBox.ObjectCollection held in ItemList, so
' the combo box and this collection see the same entries. ItemList must be assigned before any
' other member is used, because each member dereferences it.
Imports System
Imports System.Collections
Imports System.Windows.Forms
Imports Thumbnails

Namespace ThumbnailCollections
    Friend Class ThumbnailCollection(Of T)
        Inherits CollectionBase

        Public Event ItemsChanged As EventHandler

        Private _ItemList As ComboBox.ObjectCollection

        Public Property ItemList() As ComboBox.ObjectCollection
            Get
                Return _ItemList
            End Get
            Set(ByVal value As ComboBox.ObjectCollection)
                _ItemList = value
            End Set
        End Property

        ''' <summary>
        ''' Reads cast the stored object back to Thumbnail, so an entry of another type throws
        ''' InvalidCastException. Writes replace the entry at that position in the combo box list.
        ''' </summary>
        Default Public Property Item(ByVal index As Integer) As Thumbnail
            Get
                Return CType(ItemList(index), Thumbnail)
            End Get
            Set(ByVal value As Thumbnail)
                ItemList(index) = value
            End Set
        End Property

        Public Function AddThumbnail(ByVal item As Thumbnail) As Integer
            ' Returns the zero-based position the combo box list chose. With sorting off, this
            ' equals the count before the add; for example, three existing items give 3.
            Dim n As Integer = ItemList.Add(item)
            Return n
        End Function

        Public Function IndexOfThumbnail(ByVal item As Thumbnail) As Integer
            Return ItemList.IndexOf(item)
        End Function

        Public Sub InsertThumbnail(ByVal index As Integer, ByVal item As Thumbnail)
            ItemList.Insert(index, item)
        End Sub

        Public Sub RemoveThumbnail(ByVal item As Thumbnail)
            ' An item that is not in the list leaves the list unchanged.
            ItemList.Remove(item)
        End Sub

        Public Sub ClearThumbnails()
            ItemList.Clear()
        End Sub

        Public Function GetThumbnailCount() As Integer
            Return ItemList.Count
        End Function

        Public Function ContainsThumbnail(ByVal item As Thumbnail) As Boolean
            Return ItemList.Contains(item)
        End Function

    End Class
End Namespace
