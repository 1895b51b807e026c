''' <summary>
''' 設定ファイルを取得する時に使用するパラメータ
''' </summary>
''' <remarks></remarks>
Public Class ConfigParameterBase
    ''' <summary>
    ''' 設定ファイルの種別
    ''' </summary>
    ''' <remarks></remarks>
    Private config As ConfigurationTypes = ConfigurationTypes.ConfigurationTypeNone

    ''' <summary>
    ''' 設定ファイルの種別
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ConfigType() As ConfigurationTypes
        Get
            ' Defaults to ConfigurationTypeNone, so a parameter passed without setting this names
            ' no configuration type.
            Return config
        End Get
        Set(ByVal value As ConfigurationTypes)
            config = value
        End Set
    End Property
End Class
