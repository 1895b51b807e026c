Option Explicit On
Option Strict On
Namespace RightFax.CustomParameters

    ''' <summary>
    ''' 日付時刻の表示タイプ: date, time or both.
    ''' </summary>
    Public Enum DateTimeDisplayType
        DateTimeNone = 0
        DateOnly
        TimeOnly
        DateAndTime
    End Enum

End Namespace
