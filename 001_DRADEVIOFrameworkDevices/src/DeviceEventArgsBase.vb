''' <summary>
''' デバイスが発行するイベントのパラメータの基となるクラス
''' </summary>
''' <remarks></remarks>
Public MustInherit Class DeviceEventArgsBase


    ''' <summary>
    ''' デバイスの識別データを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DeviceId() As DeviceIdentity
        Get
            ' Computed on every read by the derived class; this base stores no identity itself.
            Return getDevId()
        End Get
    End Property

    ''' <summary>
    ''' デバイスの接続した時のOpenApiのバージョンを取得する
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property OpenApiVersion() As VersionInformation
        Get
            ' The OpenApi version in use when the device connected, as supplied by the derived
            ' class.
            Return getVerInfo()
        End Get
    End Property

    Protected MustOverride Function getDevId() As DeviceIdentity

    Protected MustOverride Function getVerInfo() As VersionInformation

End Class
