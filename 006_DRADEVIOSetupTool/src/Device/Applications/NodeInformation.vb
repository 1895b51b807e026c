' Data carried by one tree node: its text, the index of the application it belongs to, its
' FunctionGroupType and an edit state. A new instance has empty text, index 0, type TypeNone and
' state NoUpdateData until the caller sets them.
Namespace Device.Applications
    Public Class NodeInformation
        ' TreeNode data info

        Private name As String = ""
        ''' <summary>
        ''' 0 is also the default, so an index that was never set cannot be told apart from the
        ''' first application.
        ''' </summary>
        Private appIndex As Integer = 0
        Private nType As FunctionGroupType = FunctionGroupType.TypeNone
        Private state As DataStateTypes = DataStateTypes.NoUpdateData
        Public Property NodeStatus() As DataStateTypes
            Get
                Return state
            End Get
            Set(ByVal value As DataStateTypes)
                state = value
            End Set
        End Property
        Public Property NodeText() As String
            Get
                Return name
            End Get
            Set(ByVal value As String)
                name = value
            End Set
        End Property
        Public Property ParentApplicationIndex() As Integer
            Get
                Return appIndex
            End Get
            Set(ByVal value As Integer)
                appIndex = value
            End Set
        End Property
        Public Property NodeType() As FunctionGroupType
            Get
                Return nType
            End Get
            Set(ByVal value As FunctionGroupType)
                nType = value
            End Set
        End Property

    End Class
End Namespace
