' Typed wrapper over CollectionBase that holds INamedObject items; Add appends and returns the new
' index, and the indexer casts stored entries back to INamedObject.
Imports DRADEVIO.Framework.Interfaces

Namespace List
Public Class WideUseList
    Inherits System.Collections.CollectionBase

    Default Public Property Item(ByVal index As Integer) As INamedObject
        Get
            ' An index outside 0 to Count-1 throws ArgumentOutOfRangeException from the underlying
            ' list.
            Return CType(List(index), INamedObject)
        End Get
        Set(ByVal value As INamedObject)
            List(index) = value
        End Set
    End Property

    Public Function Add(ByVal item As INamedObject) As Integer
        Return List.Add(item)
    End Function

End Class
End Namespace
