' Describes how a date, time or date-time parameter is shown, adding to ParameterSetting a display
' type that starts as DateTimeNone and a flag, initially False, saying whether the default value
' is blank.
Option Explicit On
Option Strict On
Namespace RightFax.CustomParameters

    ''' <summary>
    ''' 日付、時刻、日時型の表示方法を表すクラス.
    ''' </summary>
    Public Class DateType
        Inherits ParameterSetting


        ''' <summary>日付時刻の表示タイプ</summary>
        Private disp As DateTimeDisplayType = DateTimeDisplayType.DateTimeNone

        ''' <summary>デフォルト値が空がどうかを表す．</summary>
        Private def As Boolean = False


#Region "プロパティ"


        Public Property DisplayType() As DateTimeDisplayType
            Get
                Return Me.disp
            End Get
            Set(ByVal value As DateTimeDisplayType)
                ' Stored unchecked, so any value of the enum type is accepted.
                Me.disp = value
            End Set
        End Property

        Public Property DefaultValueIsBlank() As Boolean
            Get
                Return Me.def
            End Get
            Set(ByVal value As Boolean)
                Me.def = value
            End Set
        End Property

#End Region

    End Class

End Namespace
