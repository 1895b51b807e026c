Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.Utility

Namespace DataModel
	''' <summary>
	''' One SNMP search built from a setting Hashtable of CSnmpSettingManager.SettingList. The search
	''' is SNMPv3 when the setting has no community name but a discovery user name.
	''' </summary>
	Public Class CSnmpSearchSetting
		Private m_Setting As Hashtable

		Public Property SearchMode As CSnmpSettingManager.SearchModeEnum
		Public Property CommunityName As String
		Public Property DiscoveryUserName As String
		Public Property ContextName As String
		Public Property Port As Integer
		Public Property IsSnmpV3 As Boolean

		Public Sub New(ByVal setting As Hashtable)
			m_Setting = setting
			SearchMode = CheckUtl.GetMode(setting)
			CommunityName = Convert.ToString(setting(CSnmpSettingManager.KEY_COMMUNITY))
			DiscoveryUserName = Convert.ToString(setting(CSnmpSettingManager.KEY_USERNAME))
			ContextName = Convert.ToString(setting(CSnmpSettingManager.KEY_CONTEXT))
			Port = Convert.ToInt32(setting(CSnmpSettingManager.KEY_PORT))
			IsSnmpV3 = CommunityName.Length = 0 AndAlso DiscoveryUserName.Length > 0
		End Sub

		''' <summary>
		''' The addresses to send to: the broadcast address of the IPv4 address and mask, every address
		''' from the unicast start address to its end address (kept under SubnetMask), the IPv6
		''' multicast address, or 255.255.255.255 for the local broadcast.
		''' </summary>
		Public Function GetTargetAddressList() As String()
			Dim ip As String = Convert.ToString(m_Setting(CSnmpSettingManager.KEY_IP))
			Dim mask As String = Convert.ToString(m_Setting(CSnmpSettingManager.KEY_SUBNETMASK))
			Select Case SearchMode
				Case CSnmpSettingManager.SearchModeEnum.Ipv4Broadcast
					Dim address As Long = CheckUtl.toIpV4Value(ip) Or ((Not CheckUtl.toIpV4Value(mask)) And &HFFFFFFFFL)
					Return New String() {toAddressString(address)}
				Case CSnmpSettingManager.SearchModeEnum.Ipv4Unitcast
					Dim list As New ArrayList
					For address As Long = CheckUtl.toIpV4Value(ip) To CheckUtl.toIpV4Value(mask)
						list.Add(toAddressString(address))
					Next
					Return CType(list.ToArray(GetType(String)), String())
				Case CSnmpSettingManager.SearchModeEnum.Ipv6Multicast
					Return New String() {ip}
				Case Else
					Return New String() {CSnmpSettingManager.LOCALBROADCASTADDRESS}
			End Select
		End Function

		Private Shared Function toAddressString(ByVal address As Long) As String
			Return String.Format("{0}.{1}.{2}.{3}", (address >> 24) And 255, (address >> 16) And 255, (address >> 8) And 255, address And 255)
		End Function
	End Class
End Namespace
