''' <summary>
''' コンフィギュレーションの内容を表す定数
''' </summary>
Public Enum ConfigurationTypes
    ''' <summary>
    ''' 初期値
    ''' </summary>
    ConfigurationTypeNone

    ''' <summary>
    ''' PanelLink としてのアプリケーションの起動を行います。
    ''' </summary>
    PanelApplicationConfig

    ''' <summary>
    ''' Name the device model uses for the panel application configuration.
    ''' </summary>
    PanelApplicationInformation = PanelApplicationConfig
End Enum
