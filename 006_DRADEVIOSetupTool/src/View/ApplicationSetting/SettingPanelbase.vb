Imports DRADEVIO.SetupTool.Device.Applications
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications

Namespace View.ApplicationSetting
''' <summary>
''' Base for the application setting panels. VB lets only the declaring class raise its events, so
''' subclasses go through the protected raise methods below.
''' </summary>
Public Class SettingPanelBase
    Inherits SwitchableViewBase

    ''' <summary>アプリケーションデータ</summary>
    Protected myAppPck As ApplicationDataPack
    ''' <summary>機能詳細設定項目情報</summary>
    Protected myItemInf As SetupItemTypeBase
    ''' <summary>機能情報の操作対象Node情報</summary>
    Protected myNodeInfo As NodeInformation
    ''' <summary>アプリケーション一覧</summary>
    Protected appList As Framework.Devices.Mosel.PanelApplications.ApplicationList

    ''' <summary>機能初期化時のデフォルトアプリケーション名を格納する変数</summary>
    Protected initDevButtonName As String
    ''' <summary>機能初期化時のアプリケーションDefault値を格納する変数</summary>
    Protected initDevDefaultIdx As Integer

    'アプリケーションが追加された場合に発生するイベント
    Public Event AddedApplication(ByVal sender As Object, ByVal e As System.EventArgs)
    'アプリケーション一覧から項目がクリアされた場合に発生するイベント
    Public Event ClearedApplication(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event DateStateChanged(ByVal sender As Object, ByVal e As DateStateChangedEventArgs)
    Public Event EditApplicationName(ByVal sender As Object, ByVal e As EditApplicationNameEventArgs)

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Reading this property has a side effect. Each Get first calls setEditAppData, so the pack
    ''' holds what the screen shows at that moment. The base version does nothing, so here the pack
    ''' comes back unchanged.
    ''' </summary>
    Public Property ApplicationDataPack() As ApplicationDataPack
        Get
            '画面の内容を格納
            setEditAppData()
            Return myAppPck
        End Get
        Set(ByVal value As ApplicationDataPack)
            myAppPck = value
        End Set
    End Property

    Public Property ApplicationList() As Framework.Devices.Mosel.PanelApplications.ApplicationList
        Get
            Return appList
        End Get
        Set(ByVal value As Framework.Devices.Mosel.PanelApplications.ApplicationList)
            appList = value
        End Set
    End Property
    Public Property FunctionNodeInfo() As NodeInformation
        Get
            Return myNodeInfo
        End Get
        Set(ByVal value As NodeInformation)
            myNodeInfo = value
        End Set
    End Property

    Public Property InitDeviceButtonName() As String
        Get
            Return initDevButtonName
        End Get
        Set(ByVal value As String)
            initDevButtonName = value
        End Set
    End Property
    Public Property InitDeviceDefaultIndex() As Integer
        Get
            Return initDevDefaultIdx
        End Get
        Set(ByVal value As Integer)
            initDevDefaultIdx = value
        End Set
    End Property

    'AddedApplicationイベントを発生させる
    Protected Sub raiseAddedApplicationEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        ' RaiseEvent does nothing when no handler is attached, so a raise before the owner
        ' subscribes is lost.
        RaiseEvent AddedApplication(sender, e)
    End Sub

    'ClearedApplicationイベントを発生させる
    Protected Sub raiseClearedApplicationEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent ClearedApplication(sender, e)
    End Sub

    ''' <summary>
    ''' DateStateChangedイベント発生メソッド
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub raiseDateStateChangedEvent(ByVal sender As Object, ByVal e As DateStateChangedEventArgs)
        RaiseEvent DateStateChanged(sender, e)
    End Sub

    ''' <summary>
    ''' EditApplicationNameイベント発生メソッド
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub raiseEditApplicationNameEvent(ByVal sender As Object, ByVal e As EditApplicationNameEventArgs)
        RaiseEvent EditApplicationName(sender, e)
    End Sub

    ''' <summary>
    ''' Panels override this to copy their control values into myAppPck. It runs on every read of
    ''' ApplicationDataPack, so it can run several times with no user input in between.
    ''' </summary>
    Public Overridable Sub setEditAppData()

    End Sub

    ''' <summary>
    ''' Index取得
    ''' </summary>
    ''' <param name="itemType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function setItemIndex(ByVal itemType As FunctionGroupType) As Integer
        ' Maps each item type to a fixed index from 0 to 16. Any type without a Case falls through
        ' and returns 0, the Integer default, so it shares an index with IdItem.
        Select Case itemType
            Case FunctionGroupType.IdItem
                Return 0
            Case FunctionGroupType.NameItem
                Return 1
            Case FunctionGroupType.GeneralFaxNumItem
                Return 2
            Case FunctionGroupType.GeneralVoiceNumItem
                Return 3
            Case FunctionGroupType.PersonalFaxNumItem
                Return 4
            Case FunctionGroupType.PersonalVoiceNumItem
                Return 5
            Case FunctionGroupType.PasswordItem
                Return 6
            Case FunctionGroupType.AuthenticationItem
                Return 7
            Case FunctionGroupType.DeliveryItem
                Return 8
            Case FunctionGroupType.SubjectItem
                Return 9
            Case FunctionGroupType.DelaySendItem
                Return 10
            Case FunctionGroupType.BillingCode1Item
                Return 11
            Case FunctionGroupType.BillingCode2Item
                Return 12
            Case FunctionGroupType.CoverSheetItem
                Return 13
            Case FunctionGroupType.DocumentPasswordItem
                Return 14
            Case FunctionGroupType.HoldForPreviewItem
                Return 15
            Case FunctionGroupType.TimeoutDateTime
                Return 16
        End Select
    End Function

End Class
End Namespace
