' Typed list of Addressee built on CollectionBase; the indexer casts each stored element back, and
' Add returns the new element's zero-based index.
Namespace PanelLinkApplications

Public Class AddresseeList
    Inherits System.Collections.CollectionBase


    Default Public Property Item(ByVal index As Integer) As Addressee
        Get
            Return CType(List.Item(index), Addressee)
        End Get
        Set(ByVal Value As Addressee)
            List.Item(index) = Value
        End Set
    End Property
    Public Function Add(ByVal item As Addressee) As Integer
        Return List.Add(item)
    End Function 'Add


End Class

End Namespace
