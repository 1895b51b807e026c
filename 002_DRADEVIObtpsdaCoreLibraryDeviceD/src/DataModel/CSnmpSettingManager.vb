' Holds the list of SNMP search settings and keeps it in an XML file whose path is given to the
' constructor. Init reads the local IPv4 address and subnet first, then loads the file, or creates
' and saves a single IPv4 broadcast setting when the file does not exist. CreateInstance builds
' one setting as a Hashtable keyed by the KEY_ constants. It uses the cached local address, so it
' depends on Init having run. Save writes the whole list back through CXmlUtil.
Option Strict Off

Imports System.Xml.Serialization
Imports System.IO
Imports System.Net
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.Utility

Namespace DataModel
	Public Class CSnmpSettingManager
		Private m_SettingList As New ArrayList
		Private m_SettingFileName As String

		''' <summary>
		''' Replacing the list here changes only memory; the file changes on the next Save.
		''' </summary>
		Public Property SettingList() As ArrayList
			Get
				Return m_SettingList
			End Get
			Set(ByVal Value As ArrayList)
				m_SettingList = Value
			End Set
		End Property

		Public Const DEFAULT_V6_MULTICAST As String = "ff02::1"

		Public Const DEFAULT_SNMP_COMMUNITY As String = "public"
		Public Const DEFAULT_SNMP_USER As String = "public"
		Public Const DEFAULT_SNMP_PORT As String = "161"

		Public Const MODE_IPV4BROADCAST As String = "Ipv4Broadcast"
		Public Const MODE_IPV4UNICAST As String = "Ipv4Unicast"
		Public Const MODE_IPV6MULTICAST As String = "Ipv6Multicast"
		Public Const LOCALBROADCASTADDRESS As String = "255.255.255.255"


		Private m_NetworkUtility As NetworkUtility
		Private m_LocalAddress As String
		Private m_LocalSubnet As String

		Public Enum SearchModeEnum
			Ipv4Broadcast = 0
			Ipv4Unitcast = 1
			Ipv6Multicast = 2
			Ipv4LocalBroadcast = 3
		End Enum

		Public Const KEY_COMMUNITY As String = "CommunityName"
		Public Const KEY_USERNAME As String = "DiscoveryUserName"
		Public Const KEY_CONTEXT As String = "ContextName"
		Public Const KEY_PORT As String = "Port"
		Public Const KEY_IP As String = "IpAddress"
		Public Const KEY_SUBNETMASK As String = "SubnetMask"
		Public Const KEY_MODE As String = "Mode"

		''' <summary>
		''' Every mode gets the same community, user, empty context and port 161. Only the three
		''' handled modes add IP, subnet and mode keys, so Ipv4LocalBroadcast or any other value
		''' returns just the four common keys.
		''' </summary>
		Public Function CreateInstance(ByVal SearchMode As SearchModeEnum) As Hashtable
			Dim SettingMap As Hashtable = New Hashtable

			SettingMap(KEY_COMMUNITY) = DEFAULT_SNMP_COMMUNITY
			SettingMap(KEY_USERNAME) = DEFAULT_SNMP_USER
			SettingMap(KEY_CONTEXT) = ""
			SettingMap(KEY_PORT) = DEFAULT_SNMP_PORT

			Select Case SearchMode
				Case SearchModeEnum.Ipv4Broadcast
					SettingMap(KEY_IP) = m_LocalAddress
					SettingMap(KEY_SUBNETMASK) = m_LocalSubnet
					SettingMap(KEY_MODE) = MODE_IPV4BROADCAST
					Exit Select
				Case SearchModeEnum.Ipv4Unitcast
					SettingMap(KEY_IP) = getStartAddress(m_LocalAddress)
					SettingMap(KEY_SUBNETMASK) = getToAddress(m_LocalAddress)
					SettingMap(KEY_MODE) = MODE_IPV4UNICAST
					Exit Select
				Case SearchModeEnum.Ipv6Multicast
					SettingMap(KEY_IP) = DEFAULT_V6_MULTICAST
					SettingMap(KEY_SUBNETMASK) = ""
					SettingMap(KEY_MODE) = MODE_IPV6MULTICAST
					Exit Select
			End Select

			Return SettingMap

		End Function

		Private Function getStartAddress(ByVal startAddress As String) As String
			If startAddress Is Nothing Then
				Return ""
			End If

			Dim addressSplited() As String = startAddress.Split("."c)

			If addressSplited.Length = 4 Then
				addressSplited(3) = "1"
				Return String.Join(".", addressSplited)
			Else
				Return startAddress
			End If
		End Function

		''' <summary>
		''' Same rules as getStartAddress, but the last octet becomes 255.
		''' </summary>
		Private Function getToAddress(ByVal startAddress As String) As String
			If startAddress Is Nothing Then
				Return ""
			End If

			Dim addressSplited() As String = startAddress.Split("."c)

			If addressSplited.Length = 4 Then
				addressSplited(3) = "255"
				Return String.Join(".", addressSplited)
			Else
				Return startAddress
			End If
		End Function


		Public Sub New(ByVal _SettingFileName As String)
			m_SettingFileName = _SettingFileName
		End Sub

		''' <summary>
		''' Must run before CreateInstance is used, because it fills m_LocalAddress and
		''' m_LocalSubnet from the network utility.
		''' </summary>
		Public Sub Init()
			m_NetworkUtility = New NetworkUtility
			m_NetworkUtility.GetLocalGatewayAndSubnet()

			m_LocalAddress = m_NetworkUtility.MyIpAddress
			m_LocalSubnet = m_NetworkUtility.SubnetMask


			' On first run the default broadcast setting is written straight away, so later runs
			' take the load branch.
			If Not System.IO.File.Exists(m_SettingFileName) Then
				m_SettingList = New ArrayList
				m_SettingList.Add(CreateInstance(SearchModeEnum.Ipv4Broadcast))
				Save()
			Else
				' A loaded file replaces the list wholesale; no default entry is added to it.
				m_SettingList = CXmlUtil.LoadFrom(m_SettingFileName)
			End If

		End Sub

		Public Sub Save()
			CXmlUtil.SaveTo(m_SettingFileName, m_SettingList)
		End Sub


	End Class


End Namespace
