' Implements IPanelLinkId with only a login ticket; the parameterless constructor leaves it at 0,
' and the other constructor stores the given value.
Imports DRADEVIO.Framework.Devices.PanelLink


Namespace PanelLinkApplications

Public Class PanelLinkId : Implements IPanelLinkId


    Private logTicket As Integer = 0
    Public Property LoginTicket() As Integer Implements DRADEVIO.Framework.Devices.PanelLink.IPanelLinkId.LoginTicket
        Get
            Return logTicket
        End Get
        Set(ByVal Value As Integer)
            logTicket = Value
        End Set
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The ticket can still be changed later through the LoginTicket setter.
    ''' </summary>
    Public Sub New(ByVal ticket As Integer)
        logTicket = ticket
    End Sub
End Class

End Namespace
