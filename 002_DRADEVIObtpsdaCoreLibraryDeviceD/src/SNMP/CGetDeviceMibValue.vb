' Fills one CSnmpDevice by reading a fixed set of OIDs from the device's searched address, using
' the credentials and port of one search setting. Both SnmpSetting and SnmpDevice, with its
' SearchedAddress, must be set before Execute. Execute copies the setting's credentials onto the
' device, makes one blocking SDK request per OID, and then tidies the MAC address and DNS name. It
' raises OnGetMibValue when done; callers may also read SnmpDevice afterwards.
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel

Namespace SNMP
	Public Class CGetDeviceMibValue

		Private Const OID_SYSOID As String = "1.3.6.1.2.1.1.2.0"
		Private Const OID_SYSNAME As String = "1.3.6.1.2.1.1.5.0"
		Private Const OID_SYSLOCATION As String = "1.3.6.1.2.1.1.6.0"
		Private Const OID_SYSDESCR As String = "1.3.6.1.2.1.1.1.0"
		Private Const OID_PHYSADDRESS As String = "1.3.6.1.2.1.2.2.1.6.1"

		Private Const OID_SMBHOSTNAME As String = "1.3.6.1.4.1.18334.1.1.2.1.5.10.1.1.4.1"
		Private Const OID_DNSHOSTNAME As String = "1.3.6.1.4.1.18334.1.1.2.1.5.7.1.1.1.12.1"
		Private Const OID_KM_IPADDRESS As String = "1.3.6.1.4.1.18334.1.1.2.1.5.7.1.1.1.3.1"
		Private Const OID_DNSDOMAINNAME As String = "1.3.6.1.4.1.18334.1.1.2.1.5.7.1.1.1.13.1"

		Private Const OID_IPV6GLOBAL As String = "1.3.6.1.4.1.18334.1.1.2.1.5.7.1.4.1.3.1"
		Private Const OID_IPV6LOCAL As String = "1.3.6.1.4.1.18334.1.1.2.1.5.7.1.4.1.4.1"

		Private Const OID_IPV4 As String = "1.3.6.1.4.1.18334.1.1.2.1.5.7.1.1.1.3.1"

		Private Const OID_OAPURI As String = "1.3.6.1.4.1.18334.1.1.2.1.5.7.8.1.1.5.1"
		Private Const OID_OAPSSLURI As String = "1.3.6.1.4.1.18334.1.1.2.1.5.7.8.1.1.6.1"

		Private m_SnmpSetting As CSnmpSearchSetting
		Private m_Sdk2Snmp As DRADEVIO.OpenAPISDK.BaseLayer.Discovery.Snmp
		Private m_SnmpDevice As CSnmpDevice
		Public Event OnGetMibValue As CDeviceDiscover.DeviceDiscoverDelegate

		Public Property SnmpSetting() As CSnmpSearchSetting
			Get
				Return m_SnmpSetting
			End Get
			Set(ByVal Value As CSnmpSearchSetting)
				m_SnmpSetting = Value
			End Set
		End Property

		Public Property SnmpDevice() As CSnmpDevice
			Get
				Return m_SnmpDevice
			End Get
			Set(ByVal Value As CSnmpDevice)
				m_SnmpDevice = Value
			End Set
		End Property

		''' <summary>
		''' A new Snmp object is created on each call and set to the setting's port, which readOid
		''' then uses.
		''' </summary>
		Public Sub Execute()
			m_Sdk2Snmp = New DRADEVIO.OpenAPISDK.BaseLayer.Discovery.Snmp
			m_Sdk2Snmp.Port = m_SnmpSetting.Port

			m_SnmpDevice.SnmpReadCommunityName = m_SnmpSetting.CommunityName
			m_SnmpDevice.SnmpUdpPort = m_SnmpSetting.Port

			m_SnmpDevice.SnmpV3DiscoveryUserName = m_SnmpSetting.DiscoveryUserName
			m_SnmpDevice.SnmpV3ContextName = m_SnmpSetting.ContextName
			m_SnmpDevice.SnmpV3UdpPort = m_SnmpSetting.Port


			' Records which protocol version produced these values; readOid picks its call form
			' from the same flag.
			m_SnmpDevice.IsSearchedSnmpV3 = m_SnmpSetting.IsSnmpV3

			m_SnmpDevice.SysDescription = Me.readOid(OID_SYSDESCR)
			m_SnmpDevice.SysOID = Me.readOid(OID_SYSOID)
			m_SnmpDevice.SysName = Me.readOid(OID_SYSNAME)
			m_SnmpDevice.SysLocation = Me.readOid(OID_SYSLOCATION)
			m_SnmpDevice.MacAddress = Me.readOid(OID_PHYSADDRESS)

			' Turns a dot-separated MAC into colon-separated form, for example 00.1a.2b.3c.4d.5e
			' becomes 00:1a:2b:3c:4d:5e. A Nothing result is left as it is.
			If m_SnmpDevice.MacAddress IsNot Nothing Then
				m_SnmpDevice.MacAddress = m_SnmpDevice.MacAddress.Replace("."c, ":"c)
			End If

			m_SnmpDevice.IpV4Address = Me.readOid(OID_IPV4)
			m_SnmpDevice.SmbHostName = Me.readOid(OID_SMBHOSTNAME)
			m_SnmpDevice.IPv6Global = Me.readOid(OID_IPV6GLOBAL)
			m_SnmpDevice.IPv6Local = Me.readOid(OID_IPV6LOCAL)
			m_SnmpDevice.OpenApiUri = Me.readOid(OID_OAPURI)
			m_SnmpDevice.OpenApiSslUri = Me.readOid(OID_OAPSSLURI)

			' Host and domain are read separately and joined only in setDnsHostName.
			Dim dnsHostName As String = Me.readOid(OID_DNSHOSTNAME)
			Dim dnsDomainName As String = Me.readOid(OID_DNSDOMAINNAME)

			Me.setDnsHostName(m_SnmpDevice, dnsHostName, dnsDomainName)

			Dim e As DeviceDiscoverEventArgs = New DeviceDiscoverEventArgs
			e.DiscoveredDevice = m_SnmpDevice

			RaiseEvent OnGetMibValue(Me, e)
		End Sub

		''' <summary>
		''' SNMPv3 settings query with user and context names; all others use the community name.
		''' The result is returned as the SDK gives it, with no check.
		''' </summary>
		Private Function readOid(ByVal oid As String) As String
			If m_SnmpSetting.IsSnmpV3 Then
				Return Me.m_Sdk2Snmp.PingCheckOids(m_SnmpDevice.SearchedAddress, m_SnmpSetting.DiscoveryUserName, m_SnmpSetting.ContextName, oid)
			End If
			Return Me.m_Sdk2Snmp.PingCheckOids(m_SnmpDevice.SearchedAddress, m_SnmpSetting.CommunityName, oid)
		End Function

		''' <summary>
		''' Adds a dot only when both parts are non-empty: "printer" and "lan" give "printer.lan".
		''' "printer" with an empty or missing domain gives just "printer", and both missing give an
		''' empty string.
		''' </summary>
		Private Sub setDnsHostName(ByVal oSnmpDevice As CSnmpDevice, ByVal sDnsHostName As String, ByVal sDnsDomainName As String)
			If sDnsHostName Is Nothing OrElse String.Empty.Equals(sDnsHostName) OrElse _
			  sDnsDomainName Is Nothing OrElse String.Empty.Equals(sDnsDomainName) Then
				oSnmpDevice.DnsHostName = String.Format("{0}{1}", sDnsHostName, sDnsDomainName)
			Else
				oSnmpDevice.DnsHostName = String.Format("{0}.{1}", sDnsHostName, sDnsDomainName)
			End If
		End Sub
	End Class

End Namespace
