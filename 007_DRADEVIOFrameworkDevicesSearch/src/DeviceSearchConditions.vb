' Defines the parameter object that DeviceExplorer.Search takes and the condition types that go
' into its list. SearchConditionParameter carries the reporting mode, the timeout, the
' configuration flag and one DeviceSearchConditionList. Each condition reports its kind through
' ConditionType, which Search uses to choose the cast and the SDK fields to fill and to reject a
' second condition of the same kind. The SNMP classes share a port through SnmpBase and validate
' addresses, string lengths and retry counts in their setters, so bad values throw when assigned
' rather than when the search runs.
Imports System.Collections.Generic

Imports DRADEVIO.OpenApiSDKv3
Imports DRADEVIO.Framework.Utilities

''' <summary>
''' デバイス検索パラメータを表すプロパティを定義するクラス
''' </summary>
Public Class SearchConditionParameter

    ''' <summary>
    ''' Immediatery is the default, so Search raises DeviceDiscovered once per reported device
    ''' unless ReportTiming is changed. Any other value makes it raise AllDeviceDiscovered with the
    ''' whole list instead. The value is also converted to the SDK's EnumReportTiming.
    ''' </summary>
    Private report As DiscoverEventTypes = DiscoverEventTypes.Immediatery
    ''' <summary>
    ''' Search copies this value into sdkInfo.Timeout unchanged, and no check is made in this class.
    ''' </summary>
    Private time As Int16 = 0
    ''' <summary>
    ''' When False, Search sets DiscoveryType to -1 (all bits) instead of combining the
    ''' per-condition flags from GetDiscoveryType. In both cases the top bit &amp;H80000000 is then
    ''' ORed in.
    ''' </summary>
    Private conf As Boolean = False
    ''' <summary>
    ''' The list is created together with the parameter object and exposed read-only, so callers add
    ''' conditions to this instance rather than replacing it.
    ''' </summary>
    Private list As New DeviceSearchConditionList

    ''' <summary>
    ''' コンフィグレーション情報を検索条件に使うとき、 true を指定します
    ''' </summary>
    Public Property IsConfiguration() As Boolean
        Get
            Return conf
        End Get
        Set(ByVal value As Boolean)
            conf = value
        End Set
    End Property

    ''' <summary>
    ''' デバイス発見の通知タイミングを設定します
    ''' </summary>
    Public Property ReportTiming() As DiscoverEventTypes
        Get
            Return report
        End Get
        Set(ByVal value As DiscoverEventTypes)
            report = value
        End Set
    End Property

    ''' <summary>
    ''' デバイスを検索するときに使う検索条件のリストを取得します。
    ''' 検索条件を追加するときは、SearchConditionListの各メソッドを使用してください。
    ''' </summary>
    Public ReadOnly Property SearchConditions() As DeviceSearchConditionList
        Get
            Return list
        End Get
    End Property

    ''' <summary>
    ''' タイムアウト値を設定します。
    ''' 設定できる値は0～65,535です。
    ''' タイムアウト値の間にデバイスが存在しない場合、検索は終了します。
    ''' </summary>
    Public Property Timeout() As Int16
        Get
            Return time
        End Get
        Set(ByVal value As Int16)
            time = value
        End Set
    End Property

End Class

''' <summary>
''' デバイス検索条件を表すインタフェース
''' </summary>
''' <remarks>デバイス検索条件を表すインタフェース</remarks>
Public Interface IDeviceSearchCondition

    ''' <summary>
    ''' SearchConditionType列挙体の検索条件を示す値を返します
    ''' </summary>
    ''' <remarks>SearchConditionType列挙体の検索条件を示す値を返す</remarks>
    ReadOnly Property ConditionType() As SearchConditionTypes

    ''' <summary>
    ''' 検索条件が全て指定されているか確認します
    ''' </summary>
    ''' <remarks>検索条件が全て指定されているか確認する</remarks>
    Sub CheckItemValue()

End Interface

''' <summary>
''' Snmpの検索条件毎で備えている各パラメータを定義するクラス
''' </summary>
''' <remarks>IDeviceSearchConditionを実装している</remarks>
Public MustInherit Class SnmpBase
    Implements IDeviceSearchCondition

    ''' <summary>
    ''' This port is shared by all four SNMP kinds. Search copies it into Snmp.Port for v1
    ''' conditions and into Snmp3.Port for v3 conditions.
    ''' </summary>
    Private num As Integer = 0

    ''' <summary>
    ''' SearchConditionsList.vbのカウント増加と順番に対応付けが行われている
    ''' </summary>
    ''' <remarks>SearchConditionsList.vbのカウント増加と順番に対応付けが行われている</remarks>
    Public ReadOnly Property ConditionType() As SearchConditionTypes Implements IDeviceSearchCondition.ConditionType
        Get
            ' ConditionType is fixed in the base class and returns the subclass's
            ' searchConditionType. Each concrete SNMP class therefore reports exactly one kind,
            ' which Search uses for its DirectCast and its duplicate check.
            Return searchConditionType
        End Get
    End Property
    Protected MustOverride ReadOnly Property searchConditionType() As SearchConditionTypes

    ''' <summary>
    ''' 探索に使用するポート番号を指定します。範囲:0～65,535
    ''' </summary>
    ''' <remarks>探索に使用するポート番号を指定します。範囲:0～65,535</remarks>
    Public Property Port() As Int32
        Get
            Return num
        End Get
        Set(ByVal value As Int32)
            num = value
        End Set
    End Property

    ''' <summary>
    ''' 検索条件が全て指定されているか確認します
    ''' </summary>
    ''' <remarks>検索条件が全て指定されているか確認する</remarks>
    Public Sub CheckItemValue() Implements IDeviceSearchCondition.CheckItemValue
    End Sub

End Class

''' <summary>
''' Snmp v1 Broadcast の条件毎で備えている各パラメータを定義するクラス
''' </summary>
''' <remarks>SearchConditionProvider.vbの不変数で使用されるデータを定義している</remarks>
Public Class SnmpV1Broadcast
    Inherits SnmpBase

    Private name As String = ""
    Private address As String = ""

    ''' <summary>
    ''' SearchConditionProvider.vbのenum型に対応
    ''' </summary>
    ''' <remarks>SearchConditionProvider.vbのenum型に対応</remarks>
    Protected Overrides ReadOnly Property searchConditionType() As SearchConditionTypes
        Get
            ' GetDiscoveryType maps this kind to bit 2.
            Return SearchConditionTypes.SnmpV1Broadcast
        End Get
    End Property

    ''' <summary>
    ''' Broadcast送信に使用するアドレスを指定します。
    ''' </summary>
    ''' <remarks>Broadcast送信に使用するアドレスを指定します。</remarks>
    Public Property BroadcastAddress() As String
        Get
            Return address
        End Get
        Set(ByVal value As String)
            ' The format is checked before the value is stored. An invalid address throws
            ' InvalidIpAddressFormatException and the previous address stays in place.
            If Not Utilities.StringUtils.IsIpAddressFormat(value) Then
                Throw New Framework.InvalidIpAddressFormatException
            End If
            address = value
        End Set
    End Property

    ''' <summary>
    ''' コミュニティ名を設定する。但し512Byteまで
    ''' </summary>
    ''' <remarks>コミュニティ名を設定する。但し512Byteまで</remarks>
    Public Property CommunityName() As String
        Get
            Return name
        End Get
        Set(ByVal value As String)
            ' Length counts characters, so the limit is checked in characters. A 513-character
            ' name throws StringLengthOverException and keeps the old value. Assigning Nothing
            ' makes value.Length throw NullReferenceException before the comparison is reached.
            If value.Length > 512 Then
                Throw New Framework.StringLengthOverException
            End If
            name = value
        End Set
    End Property

End Class

''' <summary>
''' Snmp v1 Ping の条件毎で備えている各パラメータを定義するクラス
''' </summary>
''' <remarks>SearchConditionProvider.vbの不変数で使用されるデータを定義している</remarks>
Public Class SnmpV1Ping
    Inherits SnmpBase

    Private name As String = ""
    Private startIp As String = ""
    Private endIp As String = ""
    ''' <summary>
    ''' The count starts at 0, a value the Retry setter itself would refuse. A condition whose Retry
    ''' was never assigned therefore reaches Search with 0.
    ''' </summary>
    Private count As Int16 = 0

    ''' <summary>
    ''' SearchConditionProvider.vbのenum型に対応
    ''' </summary>
    ''' <remarks>SearchConditionProvider.vbのenum型に対応</remarks>
    Protected Overrides ReadOnly Property searchConditionType() As SearchConditionTypes
        Get
            Return SearchConditionTypes.SnmpV1Ping
        End Get
    End Property

    ''' <summary>
    ''' コミュニティ名を設定する。但し512Byteまで
    ''' </summary>
    ''' <remarks>コミュニティ名を設定する。但し512Byteまで</remarks>
    Public Property CommunityName() As String
        Get
            Return name
        End Get
        Set(ByVal value As String)
            If value.Length > 512 Then
                Throw New Framework.StringLengthOverException
            End If
            name = value
        End Set
    End Property

    ''' <summary>
    ''' 終了アドレスを指定します。
    ''' </summary>
    ''' <remarks>終了アドレスを指定します。</remarks>
    Public Property EndAddress() As String
        Get
            Return endIp
        End Get
        Set(ByVal value As String)
            ' Each address is validated on its own. Nothing here compares EndAddress with
            ' StartAddress, so the two reach the SDK's Ping range in whatever order they were set.
            If Not Utilities.StringUtils.IsIpAddressFormat(value) Then
                Throw New Framework.InvalidIpAddressFormatException
            End If
            endIp = value
        End Set
    End Property

    ''' <summary>
    ''' Snmp Pingのリトライ回数を指定する。0以外推奨
    ''' </summary>
    ''' <remarks>Snmp Pingのリトライ回数を指定する。0以外推奨</remarks>
    Public Property Retry() As Int16
        Get
            Return count
        End Get
        Set(ByVal value As Int16)
            ' Zero and negative values throw ArgumentOutOfRangeException, so 1 is the smallest
            ' accepted count. For example, 3 is stored, while 0 or -1 throw and leave the old
            ' value.
            If value <= 0 Then
                Throw New ArgumentOutOfRangeException
            End If
            count = value
        End Set
    End Property

    ''' <summary>
    ''' 開始アドレスを指定します。
    ''' </summary>
    ''' <remarks>開始アドレスを指定します。</remarks>
    Public Property StartAddress() As String
        Get
            Return startIp
        End Get
        Set(ByVal value As String)
            If Not Utilities.StringUtils.IsIpAddressFormat(value) Then
                Throw New Framework.InvalidIpAddressFormatException
            End If
            startIp = value
        End Set
    End Property

End Class

''' <summary>
''' Snmp v3 Broadcast の条件毎で備えている各パラメータを定義するクラス
''' </summary>
''' <remarks>SearchConditionProvider.vbの不変数で使用されるデータを定義している</remarks>
Public Class SnmpV3Broadcast
    Inherits SnmpBase

    Private user As String = ""
    Private context As String = ""
    Private address As String = ""

    ''' <summary>
    ''' SearchConditionProvider.vbのenum型に対応
    ''' </summary>
    ''' <remarks>SearchConditionProvider.vbのenum型に対応</remarks>
    Protected Overrides ReadOnly Property searchConditionType() As SearchConditionTypes
        Get
            Return SearchConditionTypes.SnmpV3Broadcast
        End Get
    End Property

    ''' <summary>
    ''' Broadcast送信に使用するアドレスを指定します。
    ''' </summary>
    ''' <remarks>Broadcast送信に使用するアドレスを指定します。</remarks>
    Public Property BroadcastAddress() As String
        Get
            Return address
        End Get
        Set(ByVal value As String)
            If Not Utilities.StringUtils.IsIpAddressFormat(value) Then
                Throw New Framework.InvalidIpAddressFormatException
            End If
            address = value
        End Set
    End Property

    ''' <summary>
    ''' コンテキスト名を設定する。但し63Byteまで
    ''' </summary>
    ''' <remarks>コンテキスト名を設定する。但し63Byteまで</remarks>
    Public Property ContextName() As String
        Get
            Return context
        End Get
        Set(ByVal value As String)
            ' The limit of 63 is compared against the character count. A 64-character context name
            ' throws StringLengthOverException and is not stored.
            If value.Length > 63 Then
                Throw New Framework.StringLengthOverException
            End If
            context = value
        End Set
    End Property

    ''' <summary>
    ''' ユーザ名を設定する。但し63Byteまで
    ''' </summary>
    ''' <remarks>ユーザ名を設定する。但し63Byteまで</remarks>
    Public Property UserName() As String
        Get
            Return user
        End Get
        Set(ByVal value As String)
            If value.Length > 63 Then
                Throw New Framework.StringLengthOverException
            End If
            user = value
        End Set
    End Property

End Class

''' <summary>
''' Snmp v3 Ping の条件で備えている各パラメータを定義するクラス
''' </summary>
''' <remarks>SearchConditionProvider.vbの不変数で使用されるデータを定義している</remarks>
Public Class SnmpV3Ping
    Inherits SnmpBase

    Private user As String = ""
    Private context As String = ""
    Private startIp As String = ""
    Private endIp As String = ""
    ''' <summary>
    ''' As in SnmpV1Ping, the count starts at 0 and stays 0 until the validating setter is used.
    ''' </summary>
    Private count As Int16 = 0

    ''' <summary>
    ''' SearchConditionProvider.vbのenum型に対応
    ''' </summary>
    ''' <remarks>SearchConditionProvider.vbのenum型に対応</remarks>
    Protected Overrides ReadOnly Property searchConditionType() As SearchConditionTypes
        Get
            Return SearchConditionTypes.SnmpV3Ping
        End Get
    End Property

    ''' <summary>
    ''' コンテキスト名を設定する。但し63Byteまで
    ''' </summary>
    ''' <remarks>コンテキスト名を設定する。但し63Byteまで</remarks>
    Public Property ContextName() As String
        Get
            Return context
        End Get
        Set(ByVal value As String)
            If value.Length > 63 Then
                Throw New Framework.StringLengthOverException
            End If
            context = value
        End Set
    End Property

    ''' <summary>
    ''' 終了アドレスを指定します。
    ''' </summary>
    ''' <remarks>終了アドレスを指定します。</remarks>
    Public Property EndAddress() As String
        Get
            Return endIp
        End Get
        Set(ByVal value As String)
            If Not Utilities.StringUtils.IsIpAddressFormat(value) Then
                Throw New Framework.InvalidIpAddressFormatException
            End If
            endIp = value
        End Set
    End Property

    ''' <summary>
    ''' Snmp Pingのリトライ回数を指定する。0以外推奨
    ''' </summary>
    ''' <remarks>Snmp Pingのリトライ回数を指定する。0以外推奨</remarks>
    Public Property Retry() As Int16
        Get
            Return count
        End Get
        Set(ByVal value As Int16)
            ' Only values of 1 or more are stored, and any other value throws
            ' ArgumentOutOfRangeException.
            If value <= 0 Then
                Throw New ArgumentOutOfRangeException
            End If
            count = value
        End Set
    End Property

    ''' <summary>
    ''' 開始アドレスを指定します。
    ''' </summary>
    ''' <remarks>開始アドレスを指定します。</remarks>
    Public Property StartAddress() As String
        Get
            Return startIp
        End Get
        Set(ByVal value As String)
            If Not Utilities.StringUtils.IsIpAddressFormat(value) Then
                Throw New Framework.InvalidIpAddressFormatException
            End If
            startIp = value
        End Set
    End Property

    ''' <summary>
    ''' ユーザ名を設定する。但し63Byteまで
    ''' </summary>
    ''' <remarks>ユーザ名を設定する。但し63Byteまで</remarks>
    Public Property UserName() As String
        Get
            Return user
        End Get
        Set(ByVal value As String)
            If value.Length > 63 Then
                Throw New Framework.StringLengthOverException
            End If
            user = value
        End Set
    End Property

End Class

''' <summary>
''' Upnpの条件で備えている各パラメータを定義するクラス
''' </summary>
''' <remarks>SearchConditionProvider.vbの不変数で使用されるデータを定義している</remarks>
Public Class Upnp
    Implements IDeviceSearchCondition

    ''' <summary>
    ''' The TTL starts at 0, which CheckItemValue rejects. A Upnp condition therefore passes that
    ''' check only after Ttl is set to at least 1.
    ''' </summary>
    Private tl As Int16 = 0

    ''' <summary>
    ''' Upnp検索で使用するTTLを指定します。
    ''' </summary>
    ''' <remarks>Upnp検索で使用するTTLを指定します。</remarks>
    Public Property Ttl() As Int16
        Get
            Return tl
        End Get
        Set(ByVal value As Int16)
            ' The setter accepts any Int16, including 0 and negatives. Only CheckItemValue
            ' enforces a positive TTL, and Search copies Ttl into SettingParameter.Upnp.Ttl
            ' without calling it.
            tl = value
        End Set
    End Property

    ''' <summary>
    ''' SearchConditionProvider.vbのenum型と対応
    ''' </summary>
    ''' <remarks>SearchConditionProvider.vbのenum型と対応</remarks>
    Public ReadOnly Property ConditionType() As SearchConditionTypes Implements IDeviceSearchCondition.ConditionType
        Get
            ' GetDiscoveryType maps this kind to bit 4.
            Return SearchConditionTypes.Upnp
        End Get
    End Property

    ''' <summary>
    ''' 検索条件が全て指定されているか確認します
    ''' </summary>
    ''' <remarks>検索条件が全て指定されているか確認する</remarks>
    Public Sub CheckItemValue() Implements IDeviceSearchCondition.CheckItemValue
        ' Values of 0 or below throw NeedValueException naming the Upnp condition and its Ttl
        ' field. For example, Ttl = 4 passes and Ttl = 0 throws.
        If Me.tl <= 0 Then
            Throw New Framework.NeedValueException("Upnp", "Ttl")
        End If
    End Sub

End Class

''' <summary>
''' デバイスの検索条件指定（フィルタリング条件、検索条件）をするためのクラス
''' </summary>
''' <remarks>デバイスの検索条件指定（フィルタリング条件、検索条件）をするためのクラス</remarks>
Public Class FilteringCondition
    Implements IDeviceSearchCondition

    ''' <summary>
    ''' These are the defaults: an empty filter string, the filtering string switched off, and the
    ''' MFP_Printing_Device category. Whenever a FilteringCondition is in the list, Search copies
    ''' all three values into DiscoveryTarget, even when UseFilteringString is False.
    ''' </summary>
    Private str As String = ""
    Private useFilt As Boolean = False
    Private filterType As DeviceCategoryTypes = DeviceCategoryTypes.MFP_Printing_Device

    ''' <summary>
    ''' SearchConditionProvider.vbのenum型と対応
    ''' </summary>
    ''' <remarks>SearchConditionProvider.vbのenum型と対応</remarks>
    Public ReadOnly Property ConditionType() As SearchConditionTypes Implements IDeviceSearchCondition.ConditionType
        Get
            ' Filtering has no case in GetDiscoveryType, so it adds 0 to the combined
            ' configuration flags. Search handles it separately after the loop over the
            ' conditions.
            Return SearchConditionTypes.Filtering
        End Get
    End Property

    ''' <summary>
    ''' フィルターの条件を指定する。
    ''' </summary>
    ''' <remarks>フィルターの条件を指定する。</remarks>
    Public Property FilteringString() As String
        Get
            Return str
        End Get
        Set(ByVal value As String)
            str = value
        End Set
    End Property

    ''' <summary>
    ''' フィルターの種類を指定する。
    ''' </summary>
    ''' <remarks>フィルターの種類を指定する。</remarks>
    Public Property FilteringType() As DeviceCategoryTypes
        Get
            ' Search converts this enum to Integer and then to the SDK's EnumFiltering. That
            ' conversion goes by numeric value, so each category reaches the SDK as whatever
            ' member shares its number.
            Return filterType
        End Get
        Set(ByVal value As DeviceCategoryTypes)
            filterType = value
        End Set
    End Property

    ''' <summary>
    ''' フィルターを使用するか否か
    ''' </summary>
    ''' <remarks>フィルターを使用するか否か</remarks>
    Public Property UseFilteringString() As Boolean
        Get
            Return useFilt
        End Get
        Set(ByVal value As Boolean)
            useFilt = value
        End Set
    End Property

    ''' <summary>
    ''' 検索条件が全て指定されているか確認します
    ''' </summary>
    ''' <remarks>検索条件が全て指定されているか確認する</remarks>
    Public Sub CheckItemValue() Implements IDeviceSearchCondition.CheckItemValue
    End Sub

End Class
