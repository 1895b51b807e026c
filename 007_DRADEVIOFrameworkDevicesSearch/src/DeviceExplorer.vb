#Region "Imports"

Imports System
Imports System.Net

' OpenAPI用
Imports DRADEVIO.OpenApiSDKv3.Outer
Imports DRADEVIO.OpenApiSDKv3.Outer.Struct

' Framework用
Imports DRADEVIO.Framework.Devices

#End Region

''' <summary>
''' １台以上のデバイスがONLINE状態で検出されたとき発生します。
''' </summary>
Public Class DeviceDiscoveredEventArgs

    ''' <summary>
    ''' The field is Friend so DeviceExplorer can fill it while callers only see the read-only
    ''' property.
    ''' </summary>
    Friend device As DeviceIdentity
    Private isEnd As Boolean = False

    ''' <summary>
    ''' 発見されたデバイス
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public ReadOnly Property DiscoveredDevice() As DeviceIdentity
        Get
            Return device
        End Get
    End Property

    ''' <summary>
    ''' 取得したデバイスが最後のデバイスの時、true
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property IsEndDevice() As Boolean
        Get
            Return isEnd
        End Get
        Set(ByVal value As Boolean)
            isEnd = value
        End Set
    End Property
End Class

''' <summary>
''' すべてのデバイスがONLINE状態で検出されたとき発生します。
''' </summary>
Public Class AllDeviceDiscoveredEventArgs

    ''' <summary>
    ''' Typed as CollectionBase, while Search stores a DeviceIdentityList in it.
    ''' </summary>
    Private device As Collections.CollectionBase

    ''' <summary>
    ''' 発見されたデバイス一覧
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Devices() As Collections.CollectionBase
        Get
            Return device
        End Get
        Set(ByVal value As Collections.CollectionBase)
            device = value
        End Set
    End Property
End Class

''' <summary>
''' ネットワーク上にあるデバイスを検索するためのクラスです。
''' </summary>
Public Class DeviceExplorer
#Region "Variables"

    ''' <summary>
    ''' すべてのデバイスがONLINE状態で検出されたとき発生します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Public Event AllDeviceDiscovered(ByVal sender As Object, ByVal e As AllDeviceDiscoveredEventArgs)

    ''' <summary>
    ''' １台以上のデバイスがONLINE状態で検出されたとき発生します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Public Event DeviceDiscovered(ByVal sender As Object, ByVal e As DeviceDiscoveredEventArgs)

    'クラスの変数
    Private WithEvents sdk As OpenApiSDKv3.Outer.OpenApiSDKv3
    ''' <summary>
    ''' This is set at the start of every Search and read by each callback to choose which event
    ''' to raise.
    ''' </summary>
    Private isImmediatery As Boolean = False
    ''' <summary>
    ''' The flag is True from the start of Search until a callback reports SearchEnd or Search
    ''' throws, and while it is True further Search calls return at once.
    ''' </summary>
    Private isSearching As Boolean = False

#End Region

    ''' <summary>
    ''' OpenAPI
    ''' </summary>
    Public Sub New()
        'Nothing
    End Sub

#Region "Methods"

    ''' <summary>
    ''' このメソッドは動かない
    ''' </summary>
    Public Sub Cancel()
        ' 停止機能が1.0にはない
    End Sub

    ''' <summary>
    ''' errCodeに対応するFrameworkのExceptionを発生させる
    ''' </summary>
    ''' <param name="errCode"></param>
    ''' <remarks></remarks>
    Private Sub errorHandler(ByVal errCode As Integer)
        ' A code not listed here returns without throwing, so Search then ends normally.
        Select Case errCode
            Case 5
                Throw New DeviceConnectException
            Case 3
                Throw New DeviceConnectTimeOutException
            Case 4
                Throw New InvalidConnectParameterException
            Case 15
                Throw New OpenApi.OpenApiAccessFailureException
            Case 13
                Throw New DeviceInformationAccessFailureException
            Case 14
                Throw New DeviceAuthenticationFailureException
            Case 23
                Throw New PasswordErrorException
            Case 2
                Throw New OpenApi.OpenApiNotSupportException
            Case 40
                Throw New NotLoginException
            Case 20
                Throw New AlreadyLoginException
            Case 38
                Throw New NotNeedUserCertificationException
            Case 39
                Throw New NotNeedAccountCertificationException
            Case 26
                Throw New SetupDialogs.InvalidWsdlException
            Case 27
                Throw New SetupDialogs.InvalidXmlException
            Case 44
                Throw New InvalidIpAddressException
        End Select
    End Sub

    ''' <summary>
    ''' 結果通知
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="arg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function sdk_DiscoveryCallback(ByVal sender As Object, ByVal arg As cEventArgs_Discovery) As Int32 Handles sdk.DiscoveryCallback

        If isImmediatery Then

            Dim imm As New DeviceDiscoveredEventArgs
            ' This is Nothing on the SearchEnd notice and when the first entry has an empty IP
            ' address, so handlers must allow DiscoveredDevice to be Nothing.
            imm.device = setSearchDeviceData(arg)
            ' The final notice carries IsEndDevice = True together with a device of Nothing.
            imm.IsEndDevice = arg.SearchEnd
            RaiseEvent DeviceDiscovered(Me, imm)

        Else
            Dim arr As New AllDeviceDiscoveredEventArgs()
            ' In collected mode every callback raises AllDeviceDiscovered with only the
            ' devices in that notice.
            arr.Devices = setSearchAllDevices(arg)
            RaiseEvent AllDeviceDiscovered(Me, arr)

        End If

        'DeviceクラスのSearchメソッドは、１度に一件の通信しかできません。
        'MFPのSearchメソッドの通信が完了するまでは、Searchメソッドは実行できません。
        '通信完了の確認は、検索完了通知を受け取ったかで行います。
        '以下に実装への注意を記載します。

        '※SearchMethodは完了通知のハンドラ内でリトライ処理が行われます。
        '　例）Search→Event（検索中）→検索完完了通知→Event（完了）→Discover探索結果通知→SearchMethod→以上から例外処理
        ' 上記の場合、検索中、探索結果の通知の処理に時間がかかり、完了通知が受け取れないと終了しないため例外処理に定義してしまう
        '　SearchMethodが実行されてもException.EX_DEV_SEARCHが返却されないよう、処理を行っています

        If arg.SearchEnd Then
            ' Apart from a Search that throws, the flag is cleared only here, so if no SearchEnd
            ' notice arrives every later Search call returns without searching.
            isSearching = False
        End If

    End Function

    ''' <summary>
    ''' 検索処理
    ''' </summary>
    ''' <param name="condition"></param>
    Public Sub Search(ByVal condition As SearchConditionParameter)

        'データ通信中はリトライの呼び出し処理は行わない （rev.4235 b0037）
        If Me.isSearching Then
            ' Returns without any event or exception while an earlier search is still running.
            Exit Sub
        Else
            ' The flag is set before the conditions are checked, and an exception thrown later
            ' in this method clears it again before leaving.
            Me.isSearching = True
        End If

        Try

            'エラーコード ※ if DISCOVER_CALLBACK is 1, Not use return code
            Dim ret_errCode As Integer = 0

            'コンフィグレーション用アクセス情報(ポート番号を含む)
            Dim sdkInfo As cDiscoveryDeviceInfIPData

            'フィルタの条件、オブジェクトがnothingか否かで使用の有無を判断
            Dim filter_condition As FilteringCondition = Nothing

            ' This counter is shared by both loops below.
            Dim count As Integer = 0

            ' Any ReportTiming other than Immediatery makes the callbacks raise
            ' AllDeviceDiscovered.
            isImmediatery = (condition.ReportTiming = DiscoverEventTypes.Immediatery)

            ' 検索処理に入る前に初期化処理を行っていないと、検索処理に失敗する。
            ' OpenApiSDKv3.ocx v2.0 Rev.4035 以降とDeviceExploring.dll v1.0 Rev.550 b0038 以降を組み合わせて使用していると、
            ' デバイスがネットワーク中に存在するにも関わらず検索結果0で終了する現象が起こる場合がある。
            sdk = New OpenApiSDKv3.Outer.OpenApiSDKv3
            ' Assigning a new object to the WithEvents field moves the DiscoveryCallback handler
            ' to it, so callbacks from the previous instance are no longer handled.
            sdk.Initialize()

            ' v1Ping::：デバイスPingによるSnmp v.1通信
            ' v1Br  ::：Broadcast によるSnmp v.1通信
            ' v3Ping::：デバイスPingによるSnmp v.3通信
            ' v3Br  ::：Broadcast によるSnmp v.3通信
            Dim upnpCondition As Upnp = Nothing
            Dim v1Broad As SnmpV1Broadcast = Nothing
            Dim v1Ping As SnmpV1Ping = Nothing
            Dim v3Broad As SnmpV3Broadcast = Nothing
            Dim v3Ping As SnmpV3Ping = Nothing

            '各検索条件の設定を行う
            For count = 0 To condition.SearchConditions.Count - 1
                ' Each condition kind may appear only once. A second one throws
                ' SameSearchConditionExistException before Discovery_Device_Inf is called.
                Select Case condition.SearchConditions(count).ConditionType
                    Case SearchConditionTypes.SnmpV1Broadcast
                        If Not IsNothing(v1Broad) Then
                            Throw New Framework.Devices.SameSearchConditionExistException
                        End If
                        v1Broad = DirectCast(condition.SearchConditions(count), SnmpV1Broadcast)
                        Me.setSnmpV1BroadcastToSdk(sdkInfo, v1Broad)

                    Case SearchConditionTypes.SnmpV1Ping
                        If Not IsNothing(v1Ping) Then
                            Throw New Framework.Devices.SameSearchConditionExistException
                        End If
                        v1Ping = DirectCast(condition.SearchConditions(count), SnmpV1Ping)
                        Me.setSnmpV1PingToSdk(sdkInfo, v1Ping)

                    Case SearchConditionTypes.SnmpV3Broadcast
                        If Not IsNothing(v3Broad) Then
                            Throw New Framework.Devices.SameSearchConditionExistException
                        End If
                        v3Broad = DirectCast(condition.SearchConditions(count), SnmpV3Broadcast)
                        Me.setSnmpV3BroadcastToSdk(sdkInfo, v3Broad)

                    Case SearchConditionTypes.SnmpV3Ping
                        If Not IsNothing(v3Ping) Then
                            Throw New Framework.Devices.SameSearchConditionExistException
                        End If
                        v3Ping = DirectCast(condition.SearchConditions(count), SnmpV3Ping)
                        Me.setSnmpV3PingToSdk(sdkInfo, v3Ping)

                    Case SearchConditionTypes.Upnp
                        If Not IsNothing(upnpCondition) Then
                            Throw New Framework.Devices.SameSearchConditionExistException
                        End If
                        upnpCondition = DirectCast(condition.SearchConditions(count), Upnp)
                        Me.setUpnpDataToSdk(sdkInfo, upnpCondition)

                    Case SearchConditionTypes.Filtering
                        If Not IsNothing(filter_condition) Then
                            Throw New Framework.Devices.SameSearchConditionExistException
                        End If
                        ' The filtering condition is only recorded here and is applied after the
                        ' loop.
                        filter_condition = DirectCast(condition.SearchConditions(count), FilteringCondition)

                End Select
            Next

            Dim changeType As Integer = 0

            If Not IsNothing(filter_condition) Then
                ' The Integer step turns DeviceCategoryTypes into EnumFiltering by numeric value.
                changeType = filter_condition.FilteringType
                sdkInfo.DiscoveryTarget.Filtering = CType(changeType, EnumFiltering)
                sdkInfo.DiscoveryTarget.FilteringFlag = filter_condition.UseFilteringString
                sdkInfo.DiscoveryTarget.FilteringString = filter_condition.FilteringString
            End If

            'コンフィグレーション情報を取得するよう指定されていない場合は、デバイス情報を取得する。
            If condition.IsConfiguration = False Then
                ' -1 has every bit set, so no per-condition bits are combined in this case.
                sdkInfo.DiscoveryTarget.DiscoveryType = -1
            Else
                For count = 0 To condition.SearchConditions.Count - 1
                    ' Bits from GetDiscoveryType are ORed together, for example SnmpV1Ping with
                    ' SnmpV3Broadcast gives 1 Or 16 = 17.
                    sdkInfo.DiscoveryTarget.DiscoveryType = sdkInfo.DiscoveryTarget.DiscoveryType Or condition.SearchConditions.GetDiscoveryType(count)
                Next
            End If
            'デバイスにどのコマンドを送るかを表している
            sdkInfo.DiscoveryTarget.DiscoveryType = sdkInfo.DiscoveryTarget.DiscoveryType Or &H80000000

            ' 列挙体の下位4からのビットから下位３の機種を表している
            ' 一番上は制限される
            Dim report As Integer = condition.ReportTiming
            ' The conversion goes through Integer, so DiscoverEventTypes and EnumReportTiming must
            ' share their numbering.
            sdkInfo.ReportTiming = CType(report, EnumReportTiming)

            sdkInfo.Timeout = condition.Timeout

            'デバイスコンフィグレーション情報用の検索を実行
            If (sdk.Discovery_Device_Inf(sdkInfo, ret_errCode) = False) Then
                ' The exception raised by errorHandler clears isSearching as it leaves Search.
                errorHandler(ret_errCode)
            End If

            'デフォルトではIpAddressは空文字("")が返却される
        Catch
            Me.isSearching = False
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' sdk.Discovery_Device_Inf sdk.Discovery_System_Inf の
    ''' 検索ユーザー通知用イベントから呼ばれる
    ''' Event DiscoveryCallback(ByVal searchEnd As Boolean, ByVal errCode As Short, ByVal cmdMode As Short)
    ''' </summary>
    ''' <param name="searched">検索イベント通知データが渡される</param>
    ''' <remarks>すべて発見されたデバイスを設定する</remarks>
    Private Function setSearchAllDevices(ByVal searched As cEventArgs_Discovery) As DeviceIdentityList

        Dim idx As Integer = 0

        Dim device As DeviceIdentity

        Dim fixedList As New DeviceIdentityList

        ' An ArraySize of 0 runs no loop, and an empty list is returned.
        For idx = 0 To searched.DiscoveryInfo.ArraySize - 1
            device = New DeviceIdentity
            With searched
                device.IpAddress = .DiscoveryInfo.SearchInf(idx).IPAddress
                device.MacAddress = .DiscoveryInfo.SearchInf(idx).MacAddress

                device.ProductId = .DiscoveryInfo.SearchInf(idx).Configuration.DeviceConfiguration.ProductID
                device.ProductName = .DiscoveryInfo.SearchInf(idx).Configuration.DeviceConfiguration.ProductName
                device.CompanyName = .DiscoveryInfo.SearchInf(idx).Configuration.DeviceConfiguration.CompanyName
                device.SysName = .DiscoveryInfo.SearchInf(idx).Configuration.DeviceConfiguration.SysName
            End With
            fixedList.Add(device)
        Next

        Return fixedList

    End Function

    ''' <summary>
    ''' sdk.Discovery_Device_Inf sdk.Discovery_System_Inf の
    ''' 検索ユーザー通知用イベントから呼ばれる
    ''' Event DiscoveryCallback(ByVal searchEnd As Boolean, ByVal errCode As Short, ByVal cmdMode As Short)
    ''' </summary>
    ''' <param name="searched">検索イベント通知データが渡される</param>
    ''' <remarks>発見されたデバイスの情報を返す</remarks>
    Private Function setSearchDeviceData(ByVal searched As cEventArgs_Discovery) As DeviceIdentity

        ' The SearchEnd notice carries no device, and Exit Function returns Nothing.
        If searched.SearchEnd = True Then
            '完了イベント前の検索データは無効

            'returnのみで抜けるとNothing,Nothingで返す必要があるため。
            Exit Function

        Else
            'デバイス検索通知

            '検索結果の設定
            'DeviceInstanceで使用するデバイス情報は、１台分のみ設定する。
            Dim device As New DeviceIdentity

            With searched
                ' SDK4AのV3のため
                ' ArraySize以外は取れないため
                ' otherはすべて０でくる。
                ' resultは帰ってこない
                ' ArraySize には SearchInf 数（通常は 1）が返る

                If (.DiscoveryInfo.SearchInf(0).IPAddress.Length = 0) Then Return Nothing

                ' Only the first SearchInf entry is read, and any later entries in the same
                ' notice are ignored.
                device.IpAddress = .DiscoveryInfo.SearchInf(0).IPAddress
                device.MacAddress = .DiscoveryInfo.SearchInf(0).MacAddress

                device.ProductId = .DiscoveryInfo.SearchInf(0).Configuration.DeviceConfiguration.ProductID
                device.ProductName = .DiscoveryInfo.SearchInf(0).Configuration.DeviceConfiguration.ProductName
                device.CompanyName = .DiscoveryInfo.SearchInf(0).Configuration.DeviceConfiguration.CompanyName
                device.SysName = .DiscoveryInfo.SearchInf(0).Configuration.DeviceConfiguration.SysName
            End With

            Return device

        End If
    End Function

    ''' <summary>
    ''' Snmp v1 Broadcast の条件をOpenApiSDKに設定する.
    ''' </summary>
    ''' <param name="searchinf">検索のための情報を保持するクラス.</param>
    ''' <param name="v1Broad">検索のための情報を設定する値オブジェクト.</param>
    ''' <remarks>Snmp v1 Broadcast の条件をOpenApiSDKに設定する.</remarks>
    Private Sub setSnmpV1BroadcastToSdk(ByRef searchinf As cDiscoveryDeviceInfIPData, ByVal v1Broad As SnmpV1Broadcast)

        ' Broadcast.Address is shared with SNMP v3 broadcast, so when both are listed the
        ' later condition's address is the one sent.
        searchinf.DiscoveryTarget.SettingParameter.Broadcast.Address = v1Broad.BroadcastAddress
        searchinf.DiscoveryTarget.SettingParameter.Snmp.Community = v1Broad.CommunityName
        ' Snmp.Port and Community are shared with SNMP v1 ping, so the condition later in the
        ' list overwrites them.
        searchinf.DiscoveryTarget.SettingParameter.Snmp.Port = v1Broad.Port

    End Sub

    ''' <summary>
    ''' Snmp v1 Ping の条件をOpenApiSDKに設定する.
    ''' </summary>
    ''' <param name="searchinf">検索のための情報を保持するクラス.</param>
    ''' <param name="v1Ping">検索のための情報を設定する値オブジェクト.</param>
    ''' <remarks>Snmp v1 Ping の条件をOpenApiSDKに設定する.</remarks>
    Private Sub setSnmpV1PingToSdk(ByRef searchinf As cDiscoveryDeviceInfIPData, ByVal v1Ping As SnmpV1Ping)

        ' The Ping fields are shared with SNMP v3 ping, so when both are listed the later
        ' condition wins.
        searchinf.DiscoveryTarget.SettingParameter.Ping.StartAddress = v1Ping.StartAddress
        searchinf.DiscoveryTarget.SettingParameter.Ping.EndAddress = v1Ping.EndAddress
        searchinf.DiscoveryTarget.SettingParameter.Ping.Retry = v1Ping.Retry
        searchinf.DiscoveryTarget.SettingParameter.Snmp.Community = v1Ping.CommunityName
        searchinf.DiscoveryTarget.SettingParameter.Snmp.Port = v1Ping.Port

    End Sub

    ''' <summary>
    ''' Snmp v3 Broadcast の条件をOpenApiSDKに設定する.
    ''' </summary>
    ''' <param name="searchinf">検索のための情報を保持するクラス.</param>
    ''' <param name="v3Broad">検索のための情報を設定する値オブジェクト.</param>
    ''' <remarks>Snmp v3 Broadcast の条件をOpenApiSDKに設定する.</remarks>
    Private Sub setSnmpV3BroadcastToSdk(ByRef searchinf As cDiscoveryDeviceInfIPData, ByVal v3Broad As SnmpV3Broadcast)

        searchinf.DiscoveryTarget.SettingParameter.Broadcast.Address = v3Broad.BroadcastAddress
        searchinf.DiscoveryTarget.SettingParameter.Snmp3.ContextName = v3Broad.ContextName
        searchinf.DiscoveryTarget.SettingParameter.Snmp3.Port = v3Broad.Port
        searchinf.DiscoveryTarget.SettingParameter.Snmp3.UserName = v3Broad.UserName

    End Sub

    ''' <summary>
    ''' Snmp v3 Ping の条件をOpenApiSDKに設定する.
    ''' </summary>
    ''' <param name="searchinf">検索のための情報を保持するクラス.</param>
    ''' <param name="v3Ping">検索のための情報を設定する値オブジェクト.</param>
    ''' <remarks>Snmp v3 Ping の条件をOpenApiSDKに設定する.</remarks>
    Private Sub setSnmpV3PingToSdk(ByRef searchinf As cDiscoveryDeviceInfIPData, ByVal v3Ping As SnmpV3Ping)

        searchinf.DiscoveryTarget.SettingParameter.Ping.StartAddress = v3Ping.StartAddress
        searchinf.DiscoveryTarget.SettingParameter.Ping.EndAddress = v3Ping.EndAddress
        searchinf.DiscoveryTarget.SettingParameter.Ping.Retry = v3Ping.Retry
        searchinf.DiscoveryTarget.SettingParameter.Snmp3.ContextName = v3Ping.ContextName
        ' Snmp3 fields are shared with SNMP v3 broadcast, so the later condition in the list
        ' sets them.
        searchinf.DiscoveryTarget.SettingParameter.Snmp3.Port = v3Ping.Port
        searchinf.DiscoveryTarget.SettingParameter.Snmp3.UserName = v3Ping.UserName

    End Sub

    ''' <summary>
    ''' Upnp の条件をOpenApiSDKに設定する.
    ''' </summary>
    ''' <param name="searchInf">検索のための情報を保持するクラス.</param>
    ''' <param name="upnpData">検索のための情報を設定する値オブジェクト.</param>
    ''' <remarks>Upnp の条件をOpenApiSDKに設定する.</remarks>
    Private Sub setUpnpDataToSdk(ByRef searchInf As cDiscoveryDeviceInfIPData, ByVal upnpData As Upnp)

        'DeviceSearchConditionListのSetUpnpDataと合わせる必要がある
        searchInf.DiscoveryTarget.SettingParameter.Upnp.Ttl = upnpData.Ttl

    End Sub

#End Region

End Class
