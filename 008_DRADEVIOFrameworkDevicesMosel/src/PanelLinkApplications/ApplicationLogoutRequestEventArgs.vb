' Event arguments for a logout request: a login ticket, a device identity and a list of scan jobs,
' all filled by assembly code and exposed read-only.
Namespace PanelLinkApplications

Public Class ApplicationLogoutRequestEventArgs : Inherits DeviceEventArgsBase

#Region "Member"

    Friend ticket As Integer = 0
    ''' <summary>
    ''' Not initialised here, so LeftJob returns Nothing unless assembly code assigns a list.
    ''' </summary>
    Friend job As ScanJobList
    Friend devId As DeviceIdentity
#End Region


#Region "Property"

    Public ReadOnly Property LeftJob() As ScanJobList
        Get
            Return Me.job
        End Get
    End Property
		'LeftJob
    Public ReadOnly Property LoginTicket() As Integer
        Get
            Return ticket
        End Get
    End Property	'LoginTicket

#End Region


#Region "override property"

    Protected Overrides Function getDevId() As DeviceIdentity
        Return devId
    End Function

    Protected Overrides Function getVerInfo() As VersionInformation
        Dim ret As New VersionInformation()

        ret.Major = 2
        ret.Minor = 0

        Return ret
    End Function
#End Region

End Class

End Namespace
