' Typed CollectionBase list of ChoiceTypeValue options, which ChoiceType exposes as Values.
Option Explicit On
Option Strict On
Namespace RightFax.CustomParameters

    Public Class ChoiceTypeValueList
        Inherits System.Collections.CollectionBase

        Public Function Add(ByVal item As ChoiceTypeValue) As Integer
            Return List.Add(item)
        End Function

        Default Public Property Item(ByVal index As Integer) As ChoiceTypeValue
            Get
                ' Assigning to the property name sets the Get result, as Return would.
                Item = CType(List.Item(index), ChoiceTypeValue)
            End Get

            Set(ByVal Value As ChoiceTypeValue)
                List.Item(index) = Value
            End Set
        End Property
    End Class

End Namespace
