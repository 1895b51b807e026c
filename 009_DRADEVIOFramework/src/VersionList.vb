''' <summary>
''' Typed CollectionBase of VersionInformation; Add returns the new index and the indexer casts
''' entries back. IFlagSet declares only a read-only TrueCount.
''' </summary>
Public Class VersionList
   Inherits System.Collections.CollectionBase

   Public Function Add(ByVal item As VersionInformation) As Integer
      Return MyBase.List.Add(item)
   End Function

   Default Public Property Item(ByVal index As Integer) As VersionInformation
      Get
         Return CType(MyBase.List(index), VersionInformation)
      End Get
      Set(ByVal Value As VersionInformation)
         MyBase.List(index) = Value
      End Set
   End Property

End Class

Public Interface IFlagSet
   ReadOnly Property TrueCount() As Integer
End Interface
