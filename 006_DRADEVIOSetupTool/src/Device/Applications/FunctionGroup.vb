' Describes one function group or extension item: a display name, a short tag, an icon index and a
' FunctionGroupType. FunctionGroupFactory fills these in and then replaces ElementName with a
' localized string looked up by the type's name.
Namespace Device.Applications
    Public Class FunctionGroup
        ' 機能グループ
        Private eleName As String = ""
        ''' <summary>
        ''' Backing field of TagName, a short code such as GFN or Pw, and empty until it is set.
        ''' </summary>
        Private key As String = ""
        Private icoIndex As Integer = 0
        ''' <summary>
        ''' TypeNone until set, so a group that was never given a type can be told apart from the
        ''' real groups.
        ''' </summary>
        Private type As FunctionGroupType = FunctionGroupType.TypeNone

        Public Property ElementName() As String
            Get
                Return eleName
            End Get
            Set(ByVal value As String)
                eleName = value
            End Set
        End Property
        Public Property IconIndex() As Integer
            Get
                Return icoIndex
            End Get
            Set(ByVal value As Integer)
                icoIndex = value
            End Set
        End Property
        Public Property FunctionType() As FunctionGroupType
            Get
                Return type
            End Get
            Set(ByVal value As FunctionGroupType)
                type = value
            End Set
        End Property
        Public Property TagName() As String
            Get
                Return key
            End Get
            Set(ByVal value As String)
                key = value
            End Set
        End Property
    End Class

End Namespace
