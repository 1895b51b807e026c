' Dialog configuration that holds a device address string, which SetupDialog.showDlg copies into
' the edit request's IPAddress.
Namespace PanelLinkApplications


Public Class ConfigFromIpAddress
    Implements IDialogConfiguration


#Region "Property"

    Private addr As String = ""
    Public Property DeviceAddress() As String
        Get
            Return addr
        End Get
        Set(ByVal Value As String)
            addr = Value
        End Set
    End Property
#End Region

End Class

End Namespace
