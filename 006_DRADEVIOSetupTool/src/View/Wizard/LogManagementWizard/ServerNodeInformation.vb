' Tag object of a server node in the log management tree. The inherited HasLogData records whether
' the server's device folders have been read, and NodeType records the node kind. DeviceList holds
' the server's folders. The select-device panel creates the object with no list and refills
' DeviceList from its shared folder list each time the node is selected.
Imports DRADEVIO.SetupTool.LogManagement

Namespace View.Wizard.LogManagementWizard
''' <summary>
''' サーバのツリーノード用データオブジェクト
''' </summary>
''' <remarks></remarks>
Public Class ServerNodeInformation
    Inherits LogNodeInformationBase

    '--------------------------------------------------------------------------------

    ''' <summary>デバイスリスト</summary>
    Private devices As DeviceFolderList

    '--------------------------------------------------------------------------------

    ''' <summary>
    '''デバイスリストの取得に使用します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DeviceList() As DeviceFolderList
        Get
            Return devices
        End Get
        Set(ByVal value As DeviceFolderList)
            devices = value
        End Set
    End Property


    '--------------------------------------------------------------------------------

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="data"></param>
    ''' <param name="nodeType"></param>
    ''' <param name="list"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal data As Boolean, ByVal nodeType As LogManagementNodeTypes, ByVal list As DeviceFolderList)
        ' The list may be Nothing until the panel sets DeviceList.
        devices = list
        Me.HasLogData = data
        Me.NodeType = nodeType
    End Sub


End Class
End Namespace
