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
End Enum
End Namespace
