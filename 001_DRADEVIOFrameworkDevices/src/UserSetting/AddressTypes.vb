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
    ''' Names the device model and the setup tool use; the device registers fax and e-mail
    ''' addresses only.
    ''' </summary>
    Fax = FaxType
    Email = EmailType
    User
    Group
End Enum
End Namespace
