' Typed collection of adapter records where Add returns the new position, the indexer casts
' entries back, and a Friend Sort puts them in order.
Namespace Network
Public Class NetworkAdapterList
    Inherits System.Collections.CollectionBase

    Public Function Add(ByVal item As NetworkAdapterInformationBase) As Integer
        Return List.Add(item)
    End Function

    Default Public Property Item(ByVal index As Integer) As NetworkAdapterInformationBase
        Get
            Return CType(List(index), NetworkAdapterInformationBase)
        End Get
        Set(ByVal value As NetworkAdapterInformationBase)
            List(index) = value
        End Set
    End Property

    Friend Sub Sort()
        ' ArrayList.Sort calls each item's CompareTo, giving ascending Index; it is not stable, so
        ' items with equal indexes may swap.
        InnerList.Sort()
    End Sub

End Class
End Namespace
