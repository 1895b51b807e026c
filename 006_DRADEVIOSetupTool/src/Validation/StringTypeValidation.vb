Namespace Validation
	''' <summary>
	''' Text rule that adds a byte-based limit and a single-byte-only flag to the base MaxLength.
	''' </summary>
	Public Class StringTypeValidation
		Inherits ValidateInformationBase

#Region "Field"
        ''' <summary>
        ''' 全角のイメージ有り
        ''' </summary>
        ''' <remarks></remarks>
		Private allowWide As Boolean = False

        ''' <summary>
        ''' 最大桁数（バイト指定）
        ''' </summary>
        ''' <remarks></remarks>
		Private maxByte As Integer = 0

        ''' <summary>
        ''' 半角のみOK
        ''' </summary>
        ''' <remarks></remarks>
		Private asciiOnly As Boolean = False

#End Region

#Region "Property"
        ''' <summary>
        '''最大桁数（バイト指定）
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
		Public Property MaxByteLength() As Integer
			Get
				' Counted in bytes, not characters, and kept separate from the base MaxLength; the
				' default is 0.
				Return maxByte
			End Get
			Set(ByVal value As Integer)
				maxByte = value
			End Set
		End Property

        ''' <summary>
        '''半角のみOK
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
		Public Property AsciiOnlyString() As Boolean
			Get
				Return asciiOnly
			End Get
			Set(ByVal value As Boolean)
				asciiOnly = value
			End Set
		End Property
#End Region

	End Class
End Namespace
