Imports System.Text.RegularExpressions

Namespace Utilities
   ''' <summary>
   ''' Checks of input strings.
   ''' </summary>
   Public Class StringUtils

      ''' <summary>
      ''' True when the text is a dotted IPv4 address of four numbers from 0 to 255.
      ''' </summary>
      Public Shared Function IsIpAddressFormat(ByVal str As String) As Boolean
         If str Is Nothing OrElse Not Regex.IsMatch(str, "^\d{1,3}(\.\d{1,3}){3}$") Then Return False
         For Each part As String In str.Split("."c)
            If Integer.Parse(part) > 255 Then Return False
         Next
         Return True
      End Function

      ''' <summary>
      ''' True when the text holds only the digits 0 to 9 (and is not empty).
      ''' </summary>
      Public Shared Function IsNumberOnly(ByVal str As String) As Boolean
         Return str IsNot Nothing AndAlso Regex.IsMatch(str, "^[0-9]+$")
      End Function

      ''' <summary>
      ''' True when every character is printable ASCII.
      ''' </summary>
      Public Shared Function IsAsciiOnly(ByVal str As String) As Boolean
         Return str IsNot Nothing AndAlso Regex.IsMatch(str, "^[\x20-\x7E]*$")
      End Function

      ''' <summary>
      ''' The length of the text in bytes when encoded in Shift-JIS (code page 932).
      ''' </summary>
      Public Shared Function GetShiftJisByteLength(ByVal str As String) As Integer
         Return System.Text.Encoding.GetEncoding(932).GetByteCount(str)
      End Function

   End Class
End Namespace
