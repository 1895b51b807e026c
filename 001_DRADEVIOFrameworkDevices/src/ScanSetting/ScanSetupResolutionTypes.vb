Namespace ScanSetting
''' <summary>
''' スキャンの解像度を表す定数
''' </summary>
Public Enum ScanSetupResolutionTypes
    ResolutionNone = 0
    ''' <summary>
    ''' The value is a bit, not the dpi. Resolution600 is 8.
    ''' </summary>
    Resolution200 = 1
    Resolution300 = 2
    Resolution400 = 4
    Resolution600 = 8
    ''' <summary>
    ''' Names the setup code uses: 200 dpi, which is also the detailed (fine) scan.
    ''' </summary>
    Resolution200dpi = Resolution200
    Detail = Resolution200
End Enum
End Namespace
