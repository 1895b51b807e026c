Namespace OpenApi

''' <summary>
''' ジョブ操作対象のジョブがパスワードロックつきかを表す定数
''' </summary>
Public Enum AccessType As Integer
    ''' <summary>
    ''' パスワード設定なし
    ''' </summary>
    NoPassword = -1
    ''' <summary>
    ''' パスワード設定あり
    ''' </summary>
    NeedPassword
    ''' <summary>
    ''' デバイスJOB-ID 指定のOpen API が無効
    ''' </summary>
    OpenApiDisabled
End Enum
End Namespace
