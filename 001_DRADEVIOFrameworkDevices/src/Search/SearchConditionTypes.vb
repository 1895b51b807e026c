Namespace Search
''' <summary>
''' 検出条件クラス
''' </summary>
Public Enum SearchConditionTypes

    ''' <summary>
    ''' なし
    ''' </summary>
    ConditionTypeNone = -1

    ''' <summary>
    ''' デバイスディスカバリアクションを使用しすべてのデバイスを探索する
    ''' </summary>
    UniversalPlugAndPlayCondition

    ''' <summary>
    ''' SnmpV1 によってデバイスを Unicast Ping 検出する
    ''' </summary>
    SnmpV1PingCondition

    ''' <summary>
    ''' SnmpV1 によってデバイスを Multicast 検出する
    ''' </summary>
    SnmpV1BroadcastCondition

    ''' <summary>
    ''' IP アドレスレンジによってフィルタする
    ''' </summary>
    FilteringCondtion

    ''' <summary>
    ''' SnmpV3 によってデバイスを Unicast Ping 検出を行う
    ''' </summary>
    SnmpV3PingCondition

    ''' <summary>
    ''' SnmpV3 によってデバイスを Broadcast 検出を行う
    ''' </summary>
    SnmpV3BroadcastCondition

    ''' <summary>
    ''' The names DeviceSearchConditions and DeviceExplorer use, equal to the members above.
    ''' </summary>
    Upnp = UniversalPlugAndPlayCondition
    SnmpV1Ping = SnmpV1PingCondition
    SnmpV1Broadcast = SnmpV1BroadcastCondition
    Filtering = FilteringCondtion
    SnmpV3Ping = SnmpV3PingCondition
    SnmpV3Broadcast = SnmpV3BroadcastCondition
End Enum
End Namespace
