' Event arguments for a login request from an application. User id, password, device identity and
' application index are filled by assembly code through Friend fields and exposed read-only, while
' LoginTicket and ReturnCode can be read and written by any code that handles the event.
Namespace PanelLinkApplications

Public Class ApplicationLoginRequestEventArgs : Inherits DeviceEventArgsBase


#Region "Member"

    Friend id As String = ""
    Friend pass As String = ""
    Friend devId As DeviceIdentity
    ''' <summary>
    ''' Starts at -1, as appIndex and retCode do, and stays -1 unless it is set through LoginTicket.
    ''' </summary>
    Private ticket As Integer = -1
    Friend appIndex As Integer = -1
    Private retCode As Long = -1
#End Region


#Region "Property"

    Public ReadOnly Property UserId() As String
        Get
            Return id
        End Get
    End Property
		'UserId

    Public ReadOnly Property UserPassword() As String
        Get
            Return pass
        End Get
    End Property
		'UserPassword

    Public Property LoginTicket() As Integer
        Get
            Return ticket
        End Get
        Set(ByVal Value As Integer)
            ticket = Value
        End Set
    End Property


    Public ReadOnly Property ApplicationIndex() As Integer
        Get
            Return appIndex
        End Get
    End Property
		'ApplicationIndex

    Public Property ReturnCode() As Long
        Get
            Return retCode
        End Get
        Set(ByVal Value As Long)
            retCode = Value
        End Set
    End Property
#End Region


#Region "override property"

    Protected Overrides Function getDevId() As DeviceIdentity
        Return devId
    End Function

    ''' <summary>
    ''' Returns a new VersionInformation of 2.0 each time it is called.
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
