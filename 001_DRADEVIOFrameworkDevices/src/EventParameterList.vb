''' <summary>
''' イベントパラメータのコレクション
''' </summary>
''' <remarks></remarks>
Public Class EventParameterList
    Inherits CollectionBase

    ''' <summary>
    ''' Returns the index where the item was stored, as reported by CollectionBase's inner list.
    ''' </summary>
    Public Function Add(ByVal item As EventsReservedParameterBase) As Integer
        Return (List.Add(item))
    End Function

    Default Property Item(ByVal index As Integer) As EventsReservedParameterBase
        Get
            ' DirectCast throws InvalidCastException if an element of another type was put in
            ' through the untyped IList interface.
            Return DirectCast(List(index), EventsReservedParameterBase)
        End Get
        Set(ByVal value As EventsReservedParameterBase)
            List(index) = value
        End Set
    End Property

End Class
