' Lists the group kinds as Integer-backed enum values, numbered from zero in declaration order.
Namespace Device.Applications
    ''' <summary>
    ''' Group type
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum FunctionGroupType
        ''' <summary>
        ''' Zero is the default of an unset field; each later member counts up by one, so Device is
        ''' 1 and TimeoutDateTime is 23.
        ''' </summary>
        TypeNone = 0
        Device
        Application
        Server
        Extension
        Scan
        Notification
        IdItem
        NameItem
        GeneralFaxNumItem
        GeneralVoiceNumItem
        PersonalFaxNumItem
        PersonalVoiceNumItem
        PasswordItem
        AuthenticationItem
        SubjectItem
        DelaySendItem
        BillingCode1Item
        BillingCode2Item
        CoverSheetItem
        DocumentPasswordItem
        DeliveryItem
        HoldForPreviewItem
        TimeoutDateTime
    End Enum
End Namespace
