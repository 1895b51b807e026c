Namespace Device.Applications
    ''' <summary>
    ''' Data state type
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum DataStateTypes
        ''' <summary>
        ''' NoUpdateData = 0 is the default, so a new value means nothing changed; UpdateDataExist
        ''' is 1 and ErrorDataExist is 2.
        ''' </summary>
        NoUpdateData = 0
        UpdateDataExist
        ErrorDataExist
    End Enum
End Namespace
