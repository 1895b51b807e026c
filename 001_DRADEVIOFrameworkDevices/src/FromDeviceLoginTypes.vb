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

    ''' <summary>
    ''' Names the device model and the setup tool use: no login; the device's own login; a login
    ''' entered on the panel; the login name set in the FTP server information.
    ''' </summary>
    None = NoCertification
    NoLogin = NoCertification
    Cidm = UseDevice
    Login = InputPanel
    CustomLoginName = UseFtpServerClassInfo
End Enum
