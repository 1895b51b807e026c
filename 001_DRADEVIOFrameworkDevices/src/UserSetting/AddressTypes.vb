Namespace UserSetting
''' <summary>
''' アドレスの種類を表す定数
''' </summary>
Public Enum AddressTypes
    ''' <summary>
    ''' Fax
    ''' </summary>
    FaxType = 0
    ''' <summary>
    ''' E-Mail
    ''' </summary>
    EmailType = 1
    ''' <summary>
    ''' Names the device model and the setup tool use. The device registers fax and e-mail
    ''' addresses only, so a phone-book user and a group are registered as fax addresses.
    ''' </summary>
    Fax = FaxType
    Email = EmailType
    User = FaxType
    Group = FaxType
End Enum
End Namespace
