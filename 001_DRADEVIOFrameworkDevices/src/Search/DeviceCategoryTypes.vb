Namespace Search

''' <summary>
''' デバイスカテゴリを表す定数
''' </summary>
Public Enum DeviceCategoryTypes

    ''' <summary>
    ''' すべてのデバイスカテゴリ
    ''' </summary>
    DradeVioAllDevice = 0

    ''' <summary>
    ''' プリンター
    ''' </summary>
    DradeVioPrinter

    ''' <summary>
    ''' MFP
    ''' </summary>
    DradeVioMfp

    ''' <summary>
    ''' スキャナー
    ''' </summary>
    DradeVioScanner
End Enum
End Namespace
