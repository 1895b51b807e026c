Option Explicit On
Option Strict On
Namespace RightFax.CustomParameters

    ''' <summary>
    ''' パラメータの型 (one member per ParameterSetting subclass).
    ''' </summary>
    Public Enum ParameterType
        TypeNone = 0
        TypeString
        TypeNumber
        TypeDate
        TypeChoice
    End Enum

End Namespace
