Namespace  PanelApplicationShared

''' <summary>
''' アプリケーションのリソースデータを実際に取得する場所を定義する定数
''' </summary>
Public Enum ApplicationLargeDataTransferTypes

    ''' <summary>
    ''' なし
    ''' </summary>
    LargeDataTransferNone = 0

    ''' <summary>
    ''' OpenApiJobTransfer
    ''' </summary>
    OpenApiUsedType

    ''' <summary>
    ''' Ftp の動作仕様を使用する
    ''' </summary>
    FtpUsedType

    ''' <summary>
    ''' Smb プロトコルの動作を使用する
    ''' </summary>
    SmbUsedType

    ''' <summary>
    ''' Names the device model and the setup tool use: file transfer goes over FTP, activation of a
    ''' large transfer over OpenAPI.
    ''' </summary>
    FileTransfer = FtpUsedType
    ActivationLarge = OpenApiUsedType
End Enum
End Namespace
