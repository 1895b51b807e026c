' Base node data holding a node's type and whether error logs exist for it. Both start as TypeNone
' and False, and the constructor sets the same values again.
Imports DRADEVIO.SetupTool.LogManagement
Namespace View.Wizard.LogManagementWizard
Public Class LogNodeInformationBase

    ''' <summary>処理するノードのタイプ</summary>
    Private nType As LogManagementNodeTypes = LogManagementNodeTypes.TypeNone

    ''' <summary>エラーログが存在するかしないか</summary>
    Private hasData As Boolean = False

    Public Property HasLogData() As Boolean
        Get
            Return Me.hasData
        End Get
        Set(ByVal Value As Boolean)
            Me.hasData = Value
        End Set
    End Property

    Public Sub New()
        Me.nType = LogManagementNodeTypes.TypeNone
        Me.hasData = False
    End Sub

    ''' <summary>
    ''' A derived class such as LogManagementNodeInformation sets this from its constructor
    ''' argument.
    ''' </summary>
    Public Property NodeType() As LogManagementNodeTypes
        Get
            Return Me.nType
        End Get
        Set(ByVal Value As LogManagementNodeTypes)
            Me.nType = Value
        End Set
    End Property
End Class
End Namespace
