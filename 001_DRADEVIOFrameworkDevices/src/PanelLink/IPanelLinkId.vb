Namespace PanelLink
    ''' <summary>
    ''' Identifies a panel-link session by its login ticket.
    ''' </summary>
    Public Interface IPanelLinkId
        Property LoginTicket() As Integer
    End Interface
End Namespace
