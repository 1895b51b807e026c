Namespace PanelLinkApplications

''' <summary>
''' Dialog configuration that picks the target device by its DeviceIdentity rather than by address.
''' </summary>
Public Class ConfigFromDeviceConnect
    Implements IDialogConfiguration

#Region "Property"

    Private dev As DeviceIdentity
    Public Property DeviceId() As DeviceIdentity
        Get
            Return dev
        End Get
        Set(ByVal Value As DeviceIdentity)
            Me.dev = Value
        End Set
    End Property
#End Region


End Class

End Namespace
