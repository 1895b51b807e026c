Namespace PanelLinkApplications
''' <summary>
''' Marker of what a SetupDialog opens the device's editor with (ConfigFromApplication,
''' ConfigFromDeviceConnect, ConfigFromIpAddress).
''' </summary>
Public Interface IDialogConfiguration
End Interface
End Namespace
