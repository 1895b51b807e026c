' Event arguments for a request for addressees, carrying a device identity, a login ticket, a
' screen index and a begin and end number, all set from inside the assembly through Friend fields.
' Public callers can read those values, but they can only replace or fill RequestList, which
' starts as an empty AddresseeList.
Namespace PanelLinkApplications

Public Class AddresseeRequestedEventArgs : Inherits DeviceEventArgsBase

#Region "Member"

    ''' <summary>
    ''' Nothing until it is set within the assembly; getDevId returns it unchanged.
    ''' </summary>
    Friend devId As DeviceIdentity

#End Region

#Region "Property"

    Private list As New AddresseeList()
    Friend ticket As Integer = 0
    Friend scrnIndex As Integer = 0
    Public ReadOnly Property LoginTicket() As Integer
        Get
            Return Me.ticket
        End Get
    End Property
		'LoginTicket

    Public Property RequestList() As AddresseeList
        Get
            Return Me.list
        End Get
        Set(ByVal Value As AddresseeList)
            Me.list = Value
        End Set
    End Property
		'RequestList

    Public ReadOnly Property ScreenIndex() As Integer
        Get
            Return Me.scrnIndex
        End Get
    End Property
		'ScreenIndex

    Friend beginNum As Integer = 0
    Public ReadOnly Property BeginNumber() As Integer
        Get
            Return Me.beginNum
        End Get
    End Property

    Friend endNum As Integer = 0
    Public ReadOnly Property EndNumber() As Integer
        Get
            Return Me.endNum
        End Get
    End Property

#End Region

#Region "virtual method"

    Protected Overrides Function getDevId() As DeviceIdentity
        Return devId
    End Function

    ''' <summary>
    ''' Builds a new VersionInformation reporting 2.0 on every call.
    ''' </summary>
    Protected Overrides Function getVerInfo() As VersionInformation
        Dim ret As New VersionInformation()

        ret.Major = 2
        ret.Minor = 0

        Return ret
    End Function

#End Region

End Class

End Namespace
