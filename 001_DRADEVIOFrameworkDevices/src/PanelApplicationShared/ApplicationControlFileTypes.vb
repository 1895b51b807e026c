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

    ''' <summary>
    ''' Names the device model and the setup tool use: no control file, or an XML data control file.
    ''' </summary>
    NoUsingControlFile = ControlFileNotUsed
    DataControl = XmlFileType
End Enum
End Namespace
