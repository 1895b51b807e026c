''' <summary>
''' デバイス通知を行うイベントの種類を表す定数
''' </summary>
Public Enum DeviceEventsTypes

    ''' <summary>
    ''' 初期値
    ''' </summary>
    EventTypeNone

    ''' <summary>
    ''' StatusChanged の各プロパティイベントを実行します。
    ''' </summary>
    DeviceStatusEvents

    ''' <summary>
    ''' JobStatusChanged のイベントを実行します。
    ''' </summary>
    JobStatusEvents
    ''' <summary>
    ''' Implicit values continue from 3, so reordering or inserting a member changes every later
    ''' number.
    ''' </summary>
    CounterStatusEvents
    DeviceDetailStatusEvents
    JobTraceEvents
    JobDriverEvents
End Enum
