Imports System.Net
Imports System.Net.Sockets
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel

Namespace Utility
	''' <summary>
	''' Input checks of the search-setting dialogs and the display texts of a setting Hashtable.
	''' Each chk* function returns False with the reason in errCode at the first rule broken.
	''' </summary>
	Public Class CheckUtl

		Public Enum EChkErrorCode
			NONE = 0
			NECESSARY
			IP_FORMAT
			SUBNET_MASK
			MAX_LENGTH
			NUMERIC
			RANGE
			ASCII
		End Enum

		''' <summary>Dotted IPv4 address: four decimal parts of 0 to 255.</summary>
		Public Shared Function chkIPAddress(ByVal value As String, ByRef errCode As EChkErrorCode) As Boolean
			errCode = EChkErrorCode.NONE
			If value Is Nothing OrElse value.Length = 0 Then
				errCode = EChkErrorCode.NECESSARY
			ElseIf toIpV4Value(value) < 0 Then
				errCode = EChkErrorCode.IP_FORMAT
			End If
			Return errCode = EChkErrorCode.NONE
		End Function

		''' <summary>Dotted subnet mask: an IPv4 address whose one bits are contiguous from the top.</summary>
		Public Shared Function chkSubnetMask(ByVal value As String, ByRef errCode As EChkErrorCode) As Boolean
			If Not chkIPAddress(value, errCode) Then Return False
			Dim inverted As Long = (Not toIpV4Value(value)) And &HFFFFFFFFL
			If (inverted And (inverted + 1)) <> 0 Then errCode = EChkErrorCode.SUBNET_MASK
			Return errCode = EChkErrorCode.NONE
		End Function

		Public Shared Function chkIPV6Address(ByVal value As String, ByRef errCode As EChkErrorCode) As Boolean
			errCode = EChkErrorCode.NONE
			Dim address As IPAddress = Nothing
			If value Is Nothing OrElse value.Length = 0 Then
				errCode = EChkErrorCode.NECESSARY
			ElseIf Not IPAddress.TryParse(value, address) OrElse address.AddressFamily <> AddressFamily.InterNetworkV6 Then
				errCode = EChkErrorCode.IP_FORMAT
			End If
			Return errCode = EChkErrorCode.NONE
		End Function

		''' <summary>Whole number of at most maxLength digits between min and max; empty passes unless necessary.</summary>
		Public Shared Function chkNumeric(ByVal value As String, ByVal necessary As Boolean, ByVal maxLength As Integer, _
		  ByVal min As Integer, ByVal max As Integer, ByRef errCode As EChkErrorCode) As Boolean
			errCode = EChkErrorCode.NONE
			If value Is Nothing OrElse value.Length = 0 Then
				If necessary Then errCode = EChkErrorCode.NECESSARY
			ElseIf value.Length > maxLength Then
				errCode = EChkErrorCode.MAX_LENGTH
			ElseIf Not isDigits(value) Then
				errCode = EChkErrorCode.NUMERIC
			ElseIf value.TrimStart("0"c).Length > 10 OrElse CLng(value) < min OrElse CLng(value) > max Then
				errCode = EChkErrorCode.RANGE
			End If
			Return errCode = EChkErrorCode.NONE
		End Function

		''' <summary>
		''' Text of at most maxLength characters; asciiOnly refuses characters outside printable ASCII,
		''' numericOnly anything but digits, and noSpace any space. Empty passes unless necessary.
		''' </summary>
		Public Shared Function chkString(ByVal value As String, ByVal necessary As Boolean, ByVal maxLength As Integer, _
		  ByVal asciiOnly As Boolean, ByVal numericOnly As Boolean, ByVal noSpace As Boolean, ByRef errCode As EChkErrorCode) As Boolean
			errCode = EChkErrorCode.NONE
			If value Is Nothing OrElse value.Length = 0 Then
				If necessary Then errCode = EChkErrorCode.NECESSARY
			ElseIf value.Length > maxLength Then
				errCode = EChkErrorCode.MAX_LENGTH
			ElseIf asciiOnly AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(value, "^[\x20-\x7E]*$") Then
				errCode = EChkErrorCode.ASCII
			ElseIf numericOnly AndAlso Not isDigits(value) Then
				errCode = EChkErrorCode.NUMERIC
			ElseIf noSpace AndAlso value.Contains(" ") Then
				errCode = EChkErrorCode.ASCII
			End If
			Return errCode = EChkErrorCode.NONE
		End Function

		''' <summary>
		''' True when list holds a setting whose every value equals the one setting has under the same
		''' key (same mode, addresses, port and credentials).
		''' </summary>
		Public Shared Function IsDuplicateSnmpSetting(ByVal setting As Hashtable, ByVal list As ArrayList) As Boolean
			For Each other As Hashtable In list
				Dim same As Boolean = True
				For Each key As Object In setting.Keys
					If Convert.ToString(setting(key)) <> Convert.ToString(other(key)) Then same = False
				Next
				If same Then Return True
			Next
			Return False
		End Function

		''' <summary>The mode stored under the Mode key; a setting without one is the local broadcast.</summary>
		Public Shared Function GetMode(ByVal setting As Hashtable) As CSnmpSettingManager.SearchModeEnum
			Select Case Convert.ToString(setting(CSnmpSettingManager.KEY_MODE))
				Case CSnmpSettingManager.MODE_IPV4BROADCAST
					Return CSnmpSettingManager.SearchModeEnum.Ipv4Broadcast
				Case CSnmpSettingManager.MODE_IPV4UNICAST
					Return CSnmpSettingManager.SearchModeEnum.Ipv4Unitcast
				Case CSnmpSettingManager.MODE_IPV6MULTICAST
					Return CSnmpSettingManager.SearchModeEnum.Ipv6Multicast
				Case Else
					Return CSnmpSettingManager.SearchModeEnum.Ipv4LocalBroadcast
			End Select
		End Function

		Public Shared Function GetModeDisplayString(ByVal setting As Hashtable) As String
			Select Case GetMode(setting)
				Case CSnmpSettingManager.SearchModeEnum.Ipv4Broadcast
					Return "IPv4 Broadcast"
				Case CSnmpSettingManager.SearchModeEnum.Ipv4Unitcast
					Return "IPv4 Unicast"
				Case CSnmpSettingManager.SearchModeEnum.Ipv6Multicast
					Return "IPv6 Multicast"
				Case Else
					Return "IPv4 Local Broadcast"
			End Select
		End Function

		''' <summary>Broadcast "address/mask", unicast "start - end", multicast the address.</summary>
		Public Shared Function GetAddressDisplayString(ByVal setting As Hashtable) As String
			Dim ip As String = Convert.ToString(setting(CSnmpSettingManager.KEY_IP))
			Dim mask As String = Convert.ToString(setting(CSnmpSettingManager.KEY_SUBNETMASK))
			Select Case GetMode(setting)
				Case CSnmpSettingManager.SearchModeEnum.Ipv4Broadcast
					Return String.Format("{0}/{1}", ip, mask)
				Case CSnmpSettingManager.SearchModeEnum.Ipv4Unitcast
					Return String.Format("{0} - {1}", ip, mask)
				Case CSnmpSettingManager.SearchModeEnum.Ipv6Multicast
					Return ip
				Case Else
					Return CSnmpSettingManager.LOCALBROADCASTADDRESS
			End Select
		End Function

		''' <summary>The address as a number, or -1 when it is not four decimal parts of 0 to 255.</summary>
		Friend Shared Function toIpV4Value(ByVal value As String) As Long
			Dim parts As String() = value.Split("."c)
			If parts.Length <> 4 Then Return -1
			Dim result As Long = 0
			For Each part As String In parts
				If part.Length = 0 OrElse part.Length > 3 OrElse Not isDigits(part) OrElse CInt(part) > 255 Then Return -1
				result = result * 256 + CInt(part)
			Next
			Return result
		End Function

		Private Shared Function isDigits(ByVal value As String) As Boolean
			For Each c As Char In value
				If c < "0"c OrElse c > "9"c Then Return False
			Next
			Return True
		End Function
	End Class
End Namespace
