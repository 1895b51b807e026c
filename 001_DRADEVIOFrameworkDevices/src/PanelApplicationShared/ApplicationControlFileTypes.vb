Namespace PanelApplicationShared
''' <summary>
''' 通信スクリプト識別ファイルの種別
''' </summary>
Public Enum ApplicationControlFileTypes
    ''' <summary>
    ''' 使用しない
    ''' </summary>
    ControlFileNotUsed = 0

    ''' <summary>
    ''' スクリプトファイル(XML)
    ''' </summary>
    XmlFileType

    ''' <summary>
    ''' スクリプトファイル(xst)
    ''' </summary>
    XstFileType
End Enum
End Namespace
