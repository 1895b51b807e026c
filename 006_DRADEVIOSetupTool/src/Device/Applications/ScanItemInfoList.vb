Imports System.Collections.Generic

Namespace Device.Applications
    ''' <summary>
    ''' Scan情報を保持するリスト
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ScanItemInfoList
        Inherits System.Collections.CollectionBase
        Public Function Add(ByVal item As ScanItemInformation) As Integer
            ' Returns the new item's index, so the first add gets 0. Duplicates are not rejected.
            Return Me.List.Add(item)
        End Function
        Default Public Property Item(ByVal index As Integer) As ScanItemInformation
            Get
                ' An index outside 0 to Count-1 throws from the underlying list before the cast.
                Return CType(Me.List(index), ScanItemInformation)
            End Get
            Set(ByVal value As ScanItemInformation)
                Me.List(index) = value
            End Set
        End Property
    End Class
End Namespace
