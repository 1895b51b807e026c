' Typed, ordered collection of ChoiceItem. Clone copies every item into a new list, and Equals
' compares the items position by position.
Namespace PanelApplications
    Public Class ChoiceItemList
        Inherits System.Collections.CollectionBase
        Implements ICloneable
        Public Function Add(ByVal item As ChoiceItem) As Integer
            Return List.Add(item)
        End Function

        Public Function Clone() As ChoiceItemList
            Dim temp As New ChoiceItemList
            For i As Integer = 0 To Me.Count - 1
                ' Each item is cloned, so the new list shares no ChoiceItem objects with this one.
                temp.Add(Me.Item(i).Clone)
            Next
            Return temp
        End Function

        Public Function CloneObject() As Object Implements ICloneable.Clone
            Return Clone()
        End Function

        Default Public Property Item(ByVal index As Integer) As ChoiceItem
            Get
                Return CType(List.Item(index), ChoiceItem)
            End Get

            Set(ByVal Value As ChoiceItem)
                List.Item(index) = Value
            End Set

        End Property

        Public Function Equals(ByVal choices As ChoiceItemList) As Boolean
            ' Counts are compared first, so the loop never indexes past either list. Order
            ' matters: [TIF, PDF] against [PDF, TIF] returns False at index 0.
            If choices.Count <> Me.Count Then
                Return False
            End If
            For i As Integer = 0 To choices.Count - 1
                If choices.Item(i).Equals(Me.Item(i)) = False Then
                    Return False
                End If
            Next
            Return True
        End Function
    End Class
End Namespace
