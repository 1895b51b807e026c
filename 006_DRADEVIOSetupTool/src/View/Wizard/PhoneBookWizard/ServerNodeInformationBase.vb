' Node information types for the phone book tree. Each pairs the HasPhonebookData flag and
' NodeType kept by ServerNodeInformationBase with the collection the node stands for.
' PhonebookNodeInformation holds FTP server settings and GroupNodeInformation holds users. The
' constructors store the given collection as it is, replacing the empty one the field starts with.
Imports DRADEVIO.SetupTool.PhoneBook
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications

Namespace View.Wizard.PhoneBookWizard
#Region " pgNodeInformation "
Partial Public Class PhonebookNodeInformation
    Inherits ServerNodeInformationBase
    '/ サーバーリスト
    Private servers As New FtpServerSettingList
    '/ コンストラクタ
    Public Sub New(ByVal data As Boolean, ByVal nodeType As PhoneBook.PhonebookNodeTypes, ByVal list As FtpServerSettingList)
        ' The passed list replaces the field's initial empty list, so a Nothing argument leaves
        ' the node with no list.
        servers = list
        Me.HasPhonebookData = data
        Me.NodeType = nodeType
    End Sub
    '/ 対象のサーバーリスト
    Public Property ServerList() As FtpServerSettingList
        Get
            Return servers
        End Get
        Set(ByVal Value As FtpServerSettingList)
            servers = Value
        End Set
    End Property
End Class
#End Region
Partial Public Class GroupNodeInformation
    Inherits ServerNodeInformationBase
    '/ ユーザーリスト
    Private users As New RightFaxLibrary.Sif.UserCollection
    '/ コンストラクタ
    Public Sub New(ByVal data As Boolean, ByVal nodeType As PhoneBook.PhonebookNodeTypes, ByVal list As RightFaxLibrary.Sif.UserCollection)
        ' As with the server node, the passed collection, even Nothing, replaces the initial empty
        ' one.
        users = list
        Me.HasPhonebookData = data
        Me.NodeType = nodeType
    End Sub
    '/ 対象のユーザーリスト
    Public Property UserList() As RightFaxLibrary.Sif.UserCollection
        Get
            Return users
        End Get
        Set(ByVal Value As RightFaxLibrary.Sif.UserCollection)
            users = Value
        End Set
    End Property
End Class

End Namespace
