' Node data for log management. On top of the base class's node type and log-present flag, it
' carries the FTP server settings tied to the managed device.
Namespace View.Wizard.LogManagementWizard
Public Class LogManagementNodeInformation
    Inherits LogNodeInformationBase


    ''' <summary>
    ''' 管理対象デバイスに関連付けられたFTPサーバー情報格納領域
    ''' </summary>
    Dim servers As New Framework.Devices.Mosel.PanelApplications.FtpServerSettingList

    ''' <summary>
    ''' The passed list replaces the one made by the field initializer. The arguments overwrite the
    ''' defaults set by the base constructor.
    ''' </summary>
    Public Sub New(ByVal data As Boolean, ByVal nodeType As SetupTool.LogManagement.LogManagementNodeTypes, ByVal list As Framework.Devices.Mosel.PanelApplications.FtpServerSettingList)

        '' デバイスに関連付けられたFTPサーバー情報のセット
        servers = list

        '' ノード情報のセット
        Me.HasLogData = data
        Me.NodeType = nodeType

    End Sub

    Public Property ServerList() As Framework.Devices.Mosel.PanelApplications.FtpServerSettingList
        Get
            Return Me.servers
        End Get
        Set(ByVal Value As Framework.Devices.Mosel.PanelApplications.FtpServerSettingList)
            Me.servers = Value
        End Set
    End Property


End Class
End Namespace
