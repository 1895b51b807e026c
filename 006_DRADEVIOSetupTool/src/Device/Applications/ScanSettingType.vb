' Lists scan setting kinds; TypeNone is zero, the unset default, and Resolution through
' DirectionMode run from 1 to 6.
Namespace Device.Applications
    ''' <summary>
    ''' Scan settings
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ScanSettingType
        TypeNone = 0
        Resolution
        FileType
        ImageQuality
        Sharpness
        GroundAdjust
        DirectionMode
    End Enum
End Namespace
