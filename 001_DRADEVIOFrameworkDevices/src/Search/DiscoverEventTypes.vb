Namespace Search
''' <summary>
''' 検出戻りの種類を表す定数
''' </summary>
Public Enum DiscoverEventTypes
    ''' <summary>
    ''' デバイスごとに検出イベントを発生させます。
    ''' </summary>
    PerDevice

    ''' <summary>
    ''' 検出が終了するまで待機し、一括でイベントを発生させます。
    ''' </summary>
    CollectDevices

    ''' <summary>
    ''' The name DeviceExplorer uses for PerDevice.
    ''' </summary>
    Immediatery = PerDevice
End Enum
End Namespace
