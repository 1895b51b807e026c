''' <summary>
''' A configuration read from a device (GetConfiguration); the implementer says what it holds.
''' </summary>
Public Interface IConfiguration
End Interface
