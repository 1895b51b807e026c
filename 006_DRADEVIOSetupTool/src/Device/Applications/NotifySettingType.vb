' Lists notification setting kinds; typeNone is zero, the unset default, and the rest run from 1
' to 3.
Namespace Device.Applications
    ''' <summary>
    ''' Notify settings
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum NotifySettingType
        typeNone = 0
        PrintNotification
        EmailNotification
        FileNotification
    End Enum
End Namespace
