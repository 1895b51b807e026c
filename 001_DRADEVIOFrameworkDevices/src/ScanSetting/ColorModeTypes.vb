Namespace ScanSetting
''' <summary>
''' カラーモードを表す定数
''' </summary>
Public Enum ColorModeTypes
    ColorModeNone = 0
    ''' <summary>
    ''' Each mode is a separate bit, so FullColor Or GrayScale gives 18.
    ''' </summary>
    AutoColor = 1
    FullColor = 2
    Black = 4
    BiColor = 8
    GrayScale = 16
    MonoColor = 32
    ''' <summary>
    ''' Name the setup code uses for full colour.
    ''' </summary>
    Color = FullColor
End Enum
End Namespace
