' Gives ImageEntry-typed add, find, insert, remove and contains operations over a ComboBox item
' list. Every operation goes to the ObjectCollection assigned through Items, not to the storage
' inherited from CollectionBase. Items must be assigned before any other member is used, since
' each one dereferences it.
Namespace Widgets
Friend Class ImageEntryCollection(Of T)
    Inherits System.Collections.CollectionBase

    Public Event ItemsChanged As EventHandler
    Private _items As System.Windows.Forms.ComboBox.ObjectCollection

    Public Property Items() As System.Windows.Forms.ComboBox.ObjectCollection
        Get
            Return Me._items
        End Get
        Set(ByVal value As System.Windows.Forms.ComboBox.ObjectCollection)
            Me._items = value
        End Set
    End Property

    ''' <summary>
    ''' CType fails with InvalidCastException if the combo list holds something other than an
    ''' ImageEntry at this index.
    ''' </summary>
    Default Public Property Item(ByVal index As Integer) As Thumbnails.ImageEntry
        Get
            Return CType(Me.Items(index), Thumbnails.ImageEntry)
        End Get
        Set(ByVal value As Thumbnails.ImageEntry)
            Me.Items(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the index that ObjectCollection.Add reports; on a sorted ComboBox this is where the
    ''' entry was placed, not necessarily the end.
    ''' </summary>
    Public Function AddImage(ByVal value As Thumbnails.ImageEntry) As Integer
        Dim i = Me.Items.Add(value)
        Return i
    End Function

    Public Function IndexOfImage(ByVal value As Thumbnails.ImageEntry) As Integer
        Return Me.Items.IndexOf(value)
    End Function

    Public Sub InsertImage(ByVal index As Integer, ByVal value As Thumbnails.ImageEntry)
        Me.Items.Insert(index, value)
    End Sub

    Public Sub RemoveImage(ByVal value As Thumbnails.ImageEntry)
        Me.Items.Remove(value)
    End Sub

    Public Function ContainsImage(ByVal value As Thumbnails.ImageEntry) As Boolean
        Return Me.Items.Contains(value)
    End Function


End Class
End Namespace
