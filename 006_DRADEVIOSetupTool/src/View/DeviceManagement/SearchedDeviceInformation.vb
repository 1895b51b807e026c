Namespace View.DeviceManagement
''' <summary>
''' Pairs one search result with its selection flag.
''' </summary>
Public Class SearchedDeviceInformation
    ' ----------------------------------------------------------------------
    '     Variables
    ' ----------------------------------------------------------------------
    Private dev As DRADEVIO.SetupTool.Device.DeviceId       ' Base DeviceList information
    Private selected As Boolean = False                         ' Does selecting?
    ' <summary>
    '   Property holding Base DeviceList information
    ' </summary>
    Public Property DeviceInformation() As DRADEVIO.SetupTool.Device.DeviceId
        Get
            Return dev
        End Get
        Set(ByVal value As DRADEVIO.SetupTool.Device.DeviceId)
            ' Replacing the device leaves IsSelected unchanged, so the selection carries over to
            ' the new device.
            dev = value
        End Set
    End Property
    ' <summary>
    '   Property which returns whether it is selecting or not.
    ' </summary>
    Public Property IsSelected() As Boolean
        Get
            Return selected
        End Get
        Set(ByVal value As Boolean)
            selected = value
        End Set
    End Property
    ' <summary>
    '   Costructor
    ' </summary>
    ' <param name="devInf">Base DeviceList information</param>
    ' <param name="selectedState">Does selecting?</param>
    Public Sub New(ByVal devInf As DRADEVIO.SetupTool.Device.DeviceId, ByVal selectedState As Boolean)
        ' devInf is stored as given with no check, so a Nothing device is kept and
        ' DeviceInformation must be allowed to return Nothing.
        dev = devInf
        selected = selectedState
    End Sub
End Class
End Namespace
