Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Namespace Utility
	''' <summary>
	''' Reads the IPv4 address and subnet mask of the local network adapter. An adapter that has a
	''' default gateway wins; without one, the first adapter that is up with an IPv4 address is used.
	''' </summary>
	Public Class NetworkUtility
		Private m_MyIpAddress As String
		Private m_SubnetMask As String

		Public ReadOnly Property MyIpAddress() As String
			Get
				Return m_MyIpAddress
			End Get
		End Property

		Public ReadOnly Property SubnetMask() As String
			Get
				Return m_SubnetMask
			End Get
		End Property

		Public Sub GetLocalGatewayAndSubnet()
			For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
				If nic.OperationalStatus <> OperationalStatus.Up Then Continue For
				Dim props As IPInterfaceProperties = nic.GetIPProperties()
				For Each addr As UnicastIPAddressInformation In props.UnicastAddresses
					If addr.Address.AddressFamily <> AddressFamily.InterNetwork OrElse addr.IPv4Mask Is Nothing Then Continue For
					If m_MyIpAddress Is Nothing OrElse props.GatewayAddresses.Count > 0 Then
						m_MyIpAddress = addr.Address.ToString()
						m_SubnetMask = addr.IPv4Mask.ToString()
						If props.GatewayAddresses.Count > 0 Then Return
					End If
				Next
			Next
		End Sub
	End Class
End Namespace
