' Stores validation rules in an untyped list and finds them by settings item id. The typed getters
' cast the first rule whose ItemId matches. A missing id gives Nothing rather than an error.
Namespace Validation
	Public Class ValidationCollection
		Inherits System.Collections.CollectionBase

		Public Function Add(ByVal item As ValidateInformationBase) As Integer

			' Returns the index at which the rule was stored.
			Return Me.List.Add(item)
		End Function

		''' <summary>
		''' 指定のインデックス位置のアイテムへのアクセス
		''' </summary>
		''' <param name="index">インデックス</param>
		''' <returns>アイテム</returns>
		''' <remarks></remarks>
		Default Public Property Item(ByVal index As Integer) As ValidateInformationBase
			Get
				Return CType(Me.List.Item(index), ValidateInformationBase)
			End Get
			Set(ByVal value As ValidateInformationBase)
				Me.List(index) = value
			End Set
		End Property

		Public Function GetNumberTypeValidation(ByVal id As String) As NumberTypeValidation
			' CType passes Nothing through, but a found rule that is not a NumberTypeValidation
			' makes this cast throw.
			Return CType(getValidation(id), NumberTypeValidation)
		End Function

		Public Function GetStringTypeValidation(ByVal id As String) As StringTypeValidation
			Return CType(getValidation(id), StringTypeValidation)
		End Function

		''' <summary>
		''' Searches in list order, so if two rules share an id, the earlier one always wins.
		''' </summary>
		Private Function getValidation(ByVal id As String) As ValidateInformationBase
			For i As Integer = 0 To Me.Count - 1
				If Me.Item(i).ItemId.Equals(id) Then
					Return Me.Item(i)
				End If
			Next

			' Reached when no rule matches, including on an empty collection.
			Return Nothing
		End Function


	End Class
End Namespace
