' Holds the lower and upper integer bounds for a numeric settings item, on top of the required
' flag, length limit and item id that every validation entry carries.
Namespace Validation
	Public Class NumberTypeValidation
		Inherits ValidateInformationBase

#Region "Field"
		Private min As Integer = 0
		Private max As Integer = 0
#End Region

#Region "Property"
        ''' <summary>
        ''' 最小値
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
		Public Property MinValue() As Integer
			Get
				Return min
			End Get
			Set(ByVal value As Integer)
				min = value
			End Set
		End Property

        ''' <summary>
        ''' 最大値
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
		Public Property MaxValue() As Integer
			Get
				Return max
			End Get
			Set(ByVal value As Integer)
				max = value
			End Set

        End Property

#End Region

	End Class
End Namespace
