''' <summary>
''' 各イベントのパラメータの基となるもの
''' </summary>
''' <remarks></remarks>
Public MustInherit Class EventsReservedParameterBase
    ''' <summary>
    ''' イベントのタイプを表す
    ''' </summary>
    ''' <remarks></remarks>
    Private events As DeviceEventsTypes = DeviceEventsTypes.EventTypeNone

    ''' <summary>
    ''' イベントのタイプを表す
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property EventType() As DeviceEventsTypes
        Get
            ' Defaults to EventTypeNone until a derived parameter sets it.
            Return events
        End Get
        Set(ByVal value As DeviceEventsTypes)
            events = value
        End Set
    End Property
End Class
