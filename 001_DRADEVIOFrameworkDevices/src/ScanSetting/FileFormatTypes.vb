Namespace ScanSetting
''' <summary>
''' ファイル形式を表す定数
''' </summary>
Public Enum FileFormatTypes
    FileTypeNone = 0
    ''' <summary>
    ''' Values are explicit, so declaration order does not matter. No member has the value 1.
    ''' </summary>
    PdfFormat = 4
    TiffFormat = 2
End Enum
End Namespace
