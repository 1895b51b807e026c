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
End Enum
End Namespace
