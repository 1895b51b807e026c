' Event arguments for an address-screen request from an application. Application index, login
' ticket and return code are read-only to public code and are filled through Friend fields, while
' ScreenInformation is writable and starts as a fresh SetupChildScreen. Device identity and
' version 2.0 are reported through the two overrides.
Namespace PanelLinkApplications


Public Class ApplicationAddressScreenRequestEventArgs : Inherits DeviceEventArgsBase

#Region "Member"

    Friend devId As DeviceIdentity
    Friend index As Integer = 0
    Friend ticket As Integer = 0
    ''' <summary>
    ''' A Long that starts at 0; only code inside the assembly can change it.
    ''' </summary>
    Friend retCode As Long = 0

#End Region


#Region "Property"

    Public ReadOnly Property ApplicationIndex() As Integer
        Get
            Return index
        End Get
    End Property

    Public ReadOnly Property LoginTicket() As Integer
        Get
            Return ticket
        End Get
    End Property

    Private scrnInfo As New PanelApplications.SetupChildScreen
    Public Property ScreenInformation() As PanelApplications.SetupChildScreen
        Get
            Return scrnInfo
        End Get
        Set(ByVal Value As PanelApplications.SetupChildScreen)
            scrnInfo = Value
        End Set
    End Property

    Public ReadOnly Property ReturnCode() As Long
        Get
            Return retCode
        End Get
    End Property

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
