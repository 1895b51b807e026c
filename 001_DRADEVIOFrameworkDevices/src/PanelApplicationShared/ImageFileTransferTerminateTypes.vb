Namespace PanelApplicationShared
''' <summary>
''' イメージファイルの転送終端
''' </summary>
Public Enum ImageFileTransferTerminateTypes
    ''' <summary>
    ''' 使わない
    ''' </summary>
    TerminaterNotUsed = 0
    ''' <summary>
    ''' 開始コード及び終端コードを使用する
    ''' </summary>
    StartEndUsed
    ''' <summary>
    ''' 終端コードのみを使用する
    ''' </summary>
    EndUsedOnly
    ''' <summary>
    ''' Names the device model and the setup tool use: no terminal file; a primary (start and end)
    ''' file; a terminal file at the end of the page span only.
    ''' </summary>
    NoUseTerminalFile = TerminaterNotUsed
    PrimaryFile = StartEndUsed
    PageSpan = EndUsedOnly
End Enum
End Namespace
