''' <summary>
''' Event argument types for a device powering off or on; the power-off type also carries a device
''' name, empty by default.
''' </summary>
Public Class DevicePowerOffEventArgs

    Inherits DeviceEventArgsBase

    ''' <summary>
    ''' The name of a device.
    ''' </summary>
    Private name As String = ""

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stores any value as given, including Nothing.
    ''' </summary>
    Public Property DeviceName() As String
        Get
            Return name
        End Get
        Set(ByVal value As String)
            name = value
        End Set
    End Property

    ''' <summary>
    ''' With no Return statement, this yields Nothing.
    ''' </summary>
    Protected Overrides Function getDevId() As DeviceIdentity

    End Function

    Protected Overrides Function getVerInfo() As VersionInformation

    End Function
End Class

Public Class DevicePowerOnEventArgs

    Inherits DeviceEventArgsBase

    Public Sub New()

    End Sub

    Protected Overrides Function getDevId() As DeviceIdentity

    End Function

    Protected Overrides Function getVerInfo() As VersionInformation

    End Function
End Class
