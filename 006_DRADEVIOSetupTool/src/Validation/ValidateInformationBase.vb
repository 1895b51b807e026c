' Defines the data shared by every validation rule: whether an item is required, its maximum input
' length and the id of the settings item it checks. ValidationCollection looks rules up by that
' id.
Namespace Validation
	''' <summary>
	''' XmlSerializer only accepts these subclasses where this base type is declared if they are
	''' listed here, so a new rule subclass needs its own XmlInclude line.
	''' </summary>
	<Xml.Serialization.XmlInclude(GetType(NumberTypeValidation))> _
	<Xml.Serialization.XmlInclude(GetType(StringTypeValidation))> _
	Public MustInherit Class ValidateInformationBase

#Region "Field"
		Private isNeed As Boolean = False
		Private maxLen As Integer = 0
		''' <summary>
		''' An empty string matches only an item whose id is also empty in ValidationCollection's
		''' lookup.
		''' </summary>
		Private id As String = ""
#End Region

#Region "Property"
        ''' <summary>
        ''' 必須チェック
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
		Public Property IsNecessary() As Boolean
			Get
				Return isNeed
			End Get
			Set(ByVal value As Boolean)
				isNeed = value
			End Set
		End Property

        ''' <summary>
        ''' 入力可能桁数
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
		Public Property MaxLength() As Integer
			Get
				Return maxLen
			End Get
			Set(ByVal value As Integer)
				maxLen = value
			End Set
		End Property

        ''' <summary>
        ''' 設定項目のId
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
		Public Property ItemId() As String
			Get
				Return id
			End Get
			Set(ByVal value As String)
				id = value
			End Set
		End Property

#End Region

	End Class
End Namespace
