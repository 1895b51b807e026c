' Holds an integer default for a numeric parameter, starting at 0; unlike the other parameter
' types it does not inherit ParameterSetting, so ParameterList.Add cannot take it.
Option Explicit On
Option Strict On
Namespace RightFax.CustomParameters

    ''' <summary>
    ''' 数値型のデフォルト値を表す為のクラス.
    ''' </summary>
    Public Class NumberType


        ''' <summary>デフォルト値</summary>
        Private def As Integer = 0

#Region "プロパティ"

        Public Property DefaultValue() As Integer
            Get
                Return Me.def
            End Get
            Set(ByVal Value As Integer)
                Me.def = Value
            End Set
        End Property

#End Region
    End Class

End Namespace
