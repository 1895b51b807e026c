Imports System
Imports DRADEVIO.Framework.Devices.SetupDialogs

''' <summary>
''' デバイス個別の情報を取得するクラス．VB.NET上ではコレクションの為の基本的なインタフェースを実装する．
''' </summary>
''' <remarks></remarks>
Public MustInherit Class DeviceBaseInformation
    Implements ICloneable
    ''' <summary>
    ''' デバイスのIpAddress，MacAddress等の識別用値を保持する
    ''' </summary>
    ''' <remarks></remarks>
    Private item As Object
    ''' <summary>
    ''' デバイスのIpAddress，MacAddress等の識別用値を保持する
    ''' </summary>
    ''' <remarks></remarks>
    Protected devId As New DeviceIdentity()
    ''' <summary>
    ''' メッセージを発生する
    ''' </summary>
    ''' <remarks></remarks>
    Protected myResMan As DRADEVIO.Framework.Utilities.ResourceManagerWrapper
    ''' <summary>
    ''' 内部利用の参照カウンター
    ''' </summary>
    ''' <remarks></remarks>
    Friend refCounter As Integer = 0

    ''' <summary>
    ''' 拡張情報を返信した時に発生する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event AddresseeRequested(ByVal sender As Object, ByVal e As DeviceEventArgsBase)
    ''' <summary>
    ''' アプリケーションアドレスのリスト表示開始時に発生する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event ApplicationAddressScreenRequest(ByVal sender As Object, ByVal e As DeviceEventArgsBase)
    ''' <summary>
    ''' ログイン画面表示時に発生する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event ApplicationLoginRequest(ByVal sender As Object, ByVal e As DeviceEventArgsBase)
    ''' <summary>
    ''' ログアウト時に発生する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event ApplicationLogoutRequest(ByVal sender As Object, ByVal e As DeviceEventArgsBase)
    ''' <summary>
    ''' 複製機能
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Clone() As DeviceBaseInformation
        ' Shallow copy: the clone shares devId, myResMan and the event subscribers, and starts
        ' with the same refCounter value.
        Return DirectCast(CloneDeviceBase(), DeviceBaseInformation)
    End Function

    ''' <summary>
    ''' 複製機能
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CloneDeviceBase() As Object
        ' MemberwiseClone copies fields only, so changing properties of clone.Id also changes the
        ' original's identity; assigning a new Id to the clone does not.
        Return MemberwiseClone()
    End Function

    ''' <summary>
    ''' Kept private so callers of the class see the typed Clone; both routes give the same copy.
    ''' </summary>
    Private Function clone1() As Object Implements System.ICloneable.Clone
        Return CloneDeviceBase()
    End Function

    ''' <summary>
    ''' パネル連動終了を指示する
    ''' </summary>
    ''' <param name="id"></param>
    ''' <param name="ope"></param>
    ''' <remarks></remarks>
    Public Sub ConfirmPanelLinkEnd(ByVal id As PanelLink.IPanelLinkId, ByVal ope As [Operator])
        ' Public entry points forward to MustOverride members, so derived devices supply the
        ' behaviour while the public signature stays fixed.
        confirmLinkEnd(id, ope)
    End Sub

    ''' <summary>
    ''' パネル連動終了を強制的に呼び出す
    ''' </summary>
    ''' <param name="ope"></param>
    ''' <param name="linkInfo"></param>
    ''' <remarks></remarks>
    Public Sub EndPanelLink(ByVal ope As [Operator], _
                            ByVal linkInfo As PanelLink.PanelLinkInformationBase)

        ' Forces the panel link to end, unlike ConfirmPanelLinkEnd which only signals it; the
        ' derived endLink decides how.
        endLink(ope, linkInfo)

    End Sub

    ''' <summary>
    ''' 入力するアプリケーションに対応するパネルのカスタマイズ機能を呼び出す
    ''' </summary>
    ''' <param name="ope">ログインしているユーザー</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetApplicationEditor(ByVal ope As [Operator]) _
        As PanelCustomize.ApplicationEditorBase

        ' No login check is made here; the derived getAppEditor decides what happens for an
        ' operator who is not logged in.
        Return getAppEditor(ope)
    End Function

    ''' <summary>
    ''' 設定ファイルを取得する
    ''' </summary>
    ''' <param name="ope">設定ファイルを取得するユーザー</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetConfiguration(ByVal ope As [Operator], ByVal param As ConfigParameterBase) As IConfiguration
        ' The derived getConfig decides which file param selects and how a missing or unauthorised
        ' request is reported.
        Return getConfig(ope, param)
    End Function

    Public Function GetDialog(ByVal dialogtype As SettingDialogTypes) As SettingDialogBase
        ' No check on dialogtype is made here; the derived class decides what an unsupported type
        ' returns or throws.
        Return doGetDialog(dialogtype)
    End Function

    ''' <summary>
    ''' デバイスのライフサイクルを管理するクラスを呼び出す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLifeMonitor() As DeviceLifeMonitorBase
        ' The derived class decides whether each call returns a new monitor or a shared one.
        Return getMonitor()
    End Function

    ''' <summary>
    ''' デバイスの識別データ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Id() As DeviceIdentity
        Get
            Return devId
        End Get
        Set(ByVal value As DeviceIdentity)
            ' DeviceFactoryBase.GetDevice overwrites this with the requested identity, and
            ' DisposeDevice reads its MacAddress as the removal key.
            devId = value
        End Set
    End Property

    ''' <summary>
    ''' 入力するユーザーでログインする
    ''' </summary>
    ''' <param name="ope">管理者とアプリケーションはログイン状態．</param>
    ''' <remarks></remarks>
    Public Sub Login(ByVal ope As [Operator])
        ' The derived doLogin decides how a wrong password or a repeated login is reported.
        doLogin(ope)
    End Sub

    ''' <summary>
    ''' VB lets only the declaring class raise an event, so derived devices raise these events
    ''' through these helpers.
    ''' </summary>
    Protected Sub raiseAddreRequested(ByVal sender As Object, ByVal e As DeviceEventArgsBase)
        RaiseEvent AddresseeRequested(sender, e)
    End Sub


    Protected Sub raiseAppAddrScreenRequest(ByVal sender As Object, ByVal e As DeviceEventArgsBase)
        RaiseEvent ApplicationAddressScreenRequest(sender, e)
    End Sub

    Protected Sub raiseAppLoginRepuest(ByVal sender As Object, ByVal e As DeviceEventArgsBase)
        RaiseEvent ApplicationLoginRequest(sender, e)
    End Sub

    Protected Sub raiseAppLogoutRequest(ByVal sender As Object, ByVal e As DeviceEventArgsBase)
        RaiseEvent ApplicationLogoutRequest(sender, e)
    End Sub

    ''' <summary>
    ''' パネル連動を開始する
    ''' </summary>
    ''' <param name="ope">パネル連動を行うユーザー</param>
    ''' <param name="linkInfo">連動するアプリケーションの情報</param>
    ''' <remarks></remarks>
    Public Sub StartPanelLink(ByVal ope As [Operator], _
                              ByVal linkInfo As PanelLink.PanelLinkInformationBase)

        ' The derived startLink decides what happens if a link is already running for this
        ' operator.
        startLink(ope, linkInfo)

    End Sub

    ''' <summary>
    ''' パネル連動終了を指示する
    ''' </summary>
    ''' <param name="id"></param>
    ''' <param name="ope"></param>
    ''' <remarks></remarks>
    Protected MustOverride Sub confirmLinkEnd(ByVal id As PanelLink.IPanelLinkId, _
                                              ByVal ope As [Operator])

    ''' <summary>
    ''' Returns the dialog the derived device builds for the requested setting type.
    ''' </summary>
    Protected MustOverride Function doGetDialog(ByVal dialogtype As SettingDialogTypes) As SettingDialogBase

    ''' <summary>
    ''' 実行するユーザーでログインする
    ''' </summary>
    ''' <param name="ope">実行するユーザー</param>
    ''' <remarks></remarks>
    Protected MustOverride Sub doLogin(ByVal ope As [Operator])

    ''' <summary>
    ''' パネル連動終了を強制的に呼び出す
    ''' </summary>
    ''' <param name="ope"></param>
    ''' <param name="linkInfo"></param>
    ''' <remarks></remarks>
    Protected MustOverride Sub endLink(ByVal ope As [Operator], _
                                       ByVal linkInfo As PanelLink.PanelLinkInformationBase)

    ''' <summary>
    ''' OpenApiのデバイスロックを行う
    ''' </summary>
    ''' <param name="param">デバイスロックに必要なパラメータ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function EnterDeviceLock(ByVal param As DeviceLockParameterBase) As OpenApiResultBase


    ''' <summary>
    ''' OpenApiのデバイスロックを解除する
    ''' </summary>
    ''' <param name="param">デバイスロックを解除するために必要なパラメータ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function ExitDeviceLock(ByVal param As ExitLockParameterBase) As OpenApiResultBase

    ''' <summary>
    ''' デバイスの機能の内容を確認する時に使用する情報
    ''' </summary>
    ''' <param name="ope">ユーザーのタイプ</param>
    ''' <param name="whileLogin">ログイン中のみ確認できる情報の取得を行う場合：True</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function GetAbility(ByVal ope As [Operator], ByVal whileLogin As Boolean) As Ability.AbilityInformationBase

    ''' <summary>
    ''' 入力するアプリケーションに対応するパネルのカスタマイズ機能を呼び出す
    ''' </summary>
    ''' <param name="ope">ログインしているユーザー</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected MustOverride Function getAppEditor(ByVal ope As [Operator]) As PanelCustomize.ApplicationEditorBase

    ''' <summary>
    ''' 設定ファイルを取得する
    ''' </summary>
    ''' <param name="ope">設定ファイルを取得するユーザー</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected MustOverride Function getConfig(ByVal ope As [Operator], ByVal param As ConfigParameterBase) As IConfiguration

    ''' <summary>
    ''' デバイスのライフサイクルを管理するクラスを呼び出す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected MustOverride Function getMonitor() As DeviceLifeMonitorBase

    ''' <summary>
    ''' パネル連動を開始する
    ''' </summary>
    ''' <param name="ope">パネル連動を行うユーザー</param>
    ''' <param name="linkInfo">連動するアプリケーションの情報</param>
    ''' <remarks></remarks>
    Protected MustOverride Sub startLink(ByVal ope As [Operator], _
                              ByVal linkInfo As PanelLink.PanelLinkInformationBase)

End Class
