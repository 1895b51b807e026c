' Adds DNS host and domain names plus an IP address and subnet mask to the base adapter record,
' each a plain field behind a getter and setter with no validation. Names start empty and both
' addresses start as Nothing.
Namespace Network
''' <summary>
''' Ordering comes from the base CompareTo, so lists of these sort by Index as well.
''' </summary>
Public Class LanAdapter
    Inherits NetworkAdapterInformationBase

    Private hostName As String = ""
    Private domainName As String = ""
    Private ip As System.Net.IPAddress
    Private subnet As System.Net.IPAddress

    Public Property DnsHostName() As String
        Get
            Return hostName
        End Get
        Set(ByVal Value As String)
            hostName = Value
        End Set
    End Property

    Public Property DnsDomainName() As String
        Get
            Return domainName
        End Get
        Set(ByVal Value As String)
            domainName = Value
        End Set
    End Property

    Public Property IpAddress() As System.Net.IPAddress
        Get
            Return ip
        End Get
        Set(ByVal Value As System.Net.IPAddress)
            ip = Value
        End Set
    End Property

    Public Property IpSubnetMask() As System.Net.IPAddress
        Get
            Return subnet
        End Get
        Set(ByVal Value As System.Net.IPAddress)
            subnet = Value
        End Set
    End Property

End Class
End Namespace
