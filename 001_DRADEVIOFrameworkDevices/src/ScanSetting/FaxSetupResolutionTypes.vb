Namespace ScanSetting
''' <summary>
''' Fax の解像度を表す定数
''' </summary>
Public Enum FaxSetupResolutionTypes
    ResolutionNone = 0
    ''' <summary>
    ''' Values are single bits, so Fine Or SuperFine gives 10.
    ''' </summary>
    Normal = 1
    Fine = 2
    SemiSuperFine = 4
    SuperFine = 8
    UltraSuperFine = 16
    ''' <summary>
    ''' Names the device code uses for the same resolutions (Detail is the fine mode).
    ''' </summary>
    Standard = Normal
    Detail = Fine
    Super = SuperFine
    UltraFine = UltraSuperFine
End Enum
End Namespace
