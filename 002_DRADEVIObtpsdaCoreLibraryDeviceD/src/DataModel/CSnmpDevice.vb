Namespace DataModel
	''' <summary>
	''' A device found by the SNMP search: the address that answered, the setting that found it and
	''' the MIB values read from it.
	''' </summary>
	Public Class CSnmpDevice
		Public Property SearchedAddress As String
		Public Property MacAddress As String
		Public Property IsDiscoveredByIpV6 As Boolean
		Public Property IsSearchedSnmpV3 As Boolean

		Public Property SnmpReadCommunityName As String
		Public Property SnmpUdpPort As Integer
		Public Property SnmpV3DiscoveryUserName As String
		Public Property SnmpV3ContextName As String
		Public Property SnmpV3UdpPort As Integer

		Public Property SysDescription As String
		Public Property SysOID As String
		Public Property SysName As String
		Public Property SysLocation As String
		Public Property IpV4Address As String
		Public Property SmbHostName As String
		Public Property IPv6Global As String
		Public Property IPv6Local As String
		Public Property DnsHostName As String
		Public Property OpenApiUri As String
		Public Property OpenApiSslUri As String

		''' <summary>The model name is the device's sysDescr.</summary>
		Public ReadOnly Property ModelName As String
			Get
				Return SysDescription
			End Get
		End Property
	End Class
End Namespace
