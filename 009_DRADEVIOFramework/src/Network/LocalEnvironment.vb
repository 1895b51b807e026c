Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Namespace Network
   ''' <summary>
   ''' This machine's IPv4 address and subnet mask (first active adapter that is not loopback)
   ''' and the network range they make.
   ''' </summary>
   Public Class LocalEnvironment

      ''' <summary>
      ''' Walks the adapters in the order GetAllNetworkInterfaces returns them and answers with the
      ''' first IPv4 unicast address found on an adapter that is up and not loopback; an adapter
      ''' holding only IPv6 addresses is passed over for the next one.
      ''' </summary>
      Private Shared Function getAddressInformation() As UnicastIPAddressInformation
         For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            If nic.OperationalStatus = OperationalStatus.Up AndAlso nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
               For Each addr As UnicastIPAddressInformation In nic.GetIPProperties().UnicastAddresses
                  If addr.Address.AddressFamily = AddressFamily.InterNetwork Then Return addr
               Next
            End If
         Next
         ' No adapter qualified, for example when every one is down; both properties then give
         ' Nothing.
         Return Nothing
      End Function

      Public Shared ReadOnly Property MachineIpAddress() As IPAddress
         Get
            ' Each read scans the adapters anew, so the address and the mask are taken by separate
            ' scans.
            Dim info As UnicastIPAddressInformation = getAddressInformation()
            If info Is Nothing Then Return Nothing
            Return info.Address
         End Get
      End Property

      Public Shared ReadOnly Property MachineSubnetMask() As IPAddress
         Get
            Dim info As UnicastIPAddressInformation = getAddressInformation()
            If info Is Nothing Then Return Nothing
            Return info.IPv4Mask
         End Get
      End Property

      ''' <summary>
      ''' From the network address to the broadcast address of this machine's segment.
      ''' </summary>
      Public Shared ReadOnly Property NetworkSegment() As IpAddressRange
         Get
            Dim ip As Byte() = MachineIpAddress.GetAddressBytes()
            Dim mask As Byte() = MachineSubnetMask.GetAddressBytes()
            Dim first(3) As Byte
            Dim last(3) As Byte
            For i As Integer = 0 To 3
               first(i) = ip(i) And mask(i)
               last(i) = first(i) Or (Not mask(i))
            Next
            Dim range As New IpAddressRange()
            range.StartAddress = New IPAddress(first).ToString()
            range.EndAddress = New IPAddress(last).ToString()
            Return range
         End Get
      End Property

   End Class
End Namespace
