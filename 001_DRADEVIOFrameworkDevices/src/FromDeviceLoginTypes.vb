''' <summary>
''' デバイスからのログインの種類を表す定数
''' </summary>
Public Enum FromDeviceLoginTypes
    ''' <summary>
    ''' Values are implicit from 0, so UseDevice is the default value.
    ''' </summary>
    UseDevice
    InputPanel
    RetryInputPanel
    UseFtpServerClassInfo
    NoCertification
End Enum
