''' <summary>
''' 接続先情報
''' </summary>
''' <remarks></remarks>
Public Class DeviceConnectInformation
    Inherits DeviceIdentity

    ''' <summary>
    ''' OpenApiプロパティ用変数
    ''' </summary>
    ''' <remarks></remarks>
    Private connect As New OpenApi.OpenApiInformation

    ''' <summary>
    ''' 接続情報
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ConnectInfo() As OpenApi.OpenApiInformation
        Get
            ' Separate from the inherited OpenApiSetting; the two start as different objects, so
            ' setting one leaves the other unchanged.
            Return connect
        End Get
        Set(ByVal value As OpenApi.OpenApiInformation)
            connect = value
        End Set
    End Property
End Class
