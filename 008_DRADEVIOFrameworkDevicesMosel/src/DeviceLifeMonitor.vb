''' <summary>
''' This class is provided to monitor a set of active device. The monitoring routine checks the life of the device.
''' </summary>
Public Class DeviceLifeMonitor
    Inherits DeviceLifeMonitorBase

    ''' <summary>
    ''' Set by code in this assembly; Nothing until assigned.
    ''' </summary>
    Friend devId As DeviceIdentity

    Protected Overrides Function getDeviceId() As DeviceIdentity
        Return devId
    End Function

    'private accessor
    Friend Sub New()
    End Sub
End Class
