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

    ''' <summary>
    ''' The name FilteringCondition uses for DradeVioMfp.
    ''' </summary>
    MFP_Printing_Device = DradeVioMfp
End Enum
End Namespace
