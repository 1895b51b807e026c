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
End Enum
End Namespace
