' Typed list of ScanJob built on CollectionBase; the indexer casts stored elements back, and Add
' returns the new zero-based index.
Namespace PanelLinkApplications

Public Class ScanJobList
    Inherits System.Collections.CollectionBase


    Default Public Property Item(ByVal index As Integer) As ScanJob
        Get
            Return CType(List.Item(index), ScanJob)
        End Get
        Set(ByVal Value As ScanJob)
            List.Item(index) = Value
        End Set
    End Property
    Public Function Add(ByVal item As ScanJob) As Integer
        Return List.Add(item)
    End Function 'Add


End Class

End Namespace
