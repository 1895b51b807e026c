' Converts between the current local time and a fixed yyyyMMddHHmmss digit string, so a stamp made
' by GetTimeStamp can be turned back into a DateTime by ExstractTimeStamp.
Namespace Utilities

   ''' <summary class="date_time">
   ''' 日時クラス
   ''' </summary>
   Public Class CDateTimeUtil

      ''' <summary>
      ''' タイムスタンプを作成します
      ''' </summary>
      ''' <returns></returns>
      ''' <remarks></remarks>
      Public Shared Function GetTimeStamp() As String
         Dim d As DateTime = DateTime.Now
         ' Month through second are zero-padded to two digits, so month 3 becomes 03 and a
         ' four-digit year gives a 14-character stamp; the year itself is not padded.
         Return String.Concat(New String() {d.Year.ToString(), _
                              d.Month.ToString().PadLeft(2, "0"c), _
                              d.Day.ToString().PadLeft(2, "0"c), _
                              d.Hour.ToString().PadLeft(2, "0"c), _
                              d.Minute.ToString().PadLeft(2, "0"c), _
                              d.Second.ToString().PadLeft(2, "0"c)})
      End Function

      ''' <summary>
      ''' タイムスタンプから日付オブジェクトへ復元します
      ''' </summary>
      ''' <param name="_TimeStampString"></param>
      ''' <returns></returns>
      ''' <remarks></remarks>
      Public Shared Function ExstractTimeStamp(ByVal _TimeStampString As String) As DateTime
         With _TimeStampString
            ' Reads fixed positions: year 0-3, month 4-5, day 6-7, hour 8-9, minute 10-11, second
            ' 12-13; a string shorter than 14 characters throws from Substring, and non-digits or
            ' out-of-range parts throw from CInt or the DateTime constructor.
            Return New DateTime(CInt(.Substring(0, 4)), _
                                CInt(.Substring(4, 2)), _
                                CInt(.Substring(6, 2)), _
                                CInt(.Substring(8, 2)), _
                                CInt(.Substring(10, 2)), _
                                CInt(.Substring(12, 2)))
         End With
      End Function

   End Class

End Namespace
