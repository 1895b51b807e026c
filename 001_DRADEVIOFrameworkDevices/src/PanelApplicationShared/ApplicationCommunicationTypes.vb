Namespace  PanelApplicationShared

''' <summary>
''' インテハンで行う通信種別を表す定数
''' </summary>
Public Enum ApplicationCommunicationTypes

    ''' <summary>
    ''' なし
    ''' </summary>
    CommunicationTypeNone = 0

    ''' <summary>
    ''' OpenApiJobTransfer
    ''' </summary>
    OpenApiUsedType

    ''' <summary>
    ''' 宛先関連情報を含む RightFax 用 xml のやり取りを行う
    ''' </summary>
    RightFaxType

    ''' <summary>
    ''' Names the device model and the setup tool use: the RightFax application prints to the fax
    ''' box, and a job application talks through OpenAPI.
    ''' </summary>
    FaxBoxPrint = RightFaxType
    Job = OpenApiUsedType
End Enum
End Namespace
