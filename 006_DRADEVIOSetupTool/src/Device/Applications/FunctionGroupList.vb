' Typed collection of FunctionGroup built on CollectionBase. Add returns the new item's index, the
' indexer casts stored objects back to FunctionGroup, and an out-of-range index throws
' ArgumentOutOfRangeException.
Namespace Device.Applications
    Public Class FunctionGroupList
        Inherits System.Collections.CollectionBase
        Public Function Add(ByVal item As FunctionGroup) As Integer
            Return Me.List.Add(item)
        End Function
        Default Public Property Item(ByVal index As Integer) As FunctionGroup
            Get
                Return CType(Me.List(index), FunctionGroup)
            End Get
            Set(ByVal value As FunctionGroup)
                Me.List(index) = value
            End Set
        End Property
    End Class
End Namespace
