' Event arguments that report a job id and its new ScanJobStatusTypes value; they start at 0 and
' JobFinishing.
Imports DRADEVIO.Framework.Devices.Job


Namespace PanelLinkApplications


Public Class JobStatusChangedEventArgs
    Inherits DeviceEventArgsBase


#Region "Property"

    Private id As Integer = 0
    Public Property JobId() As Integer
        Get
            Return id
        End Get
        Set(ByVal Value As Integer)
            id = Value
        End Set
    End Property

    Private status As ScanJobStatusTypes = ScanJobStatusTypes.JobFinishing
    Public Property JobStatus() As ScanJobStatusTypes
        Get
            Return status
        End Get
        Set(ByVal Value As ScanJobStatusTypes)
            Me.status = Value
        End Set
    End Property
#End Region

#Region "override property"

    ''' <summary>
    ''' Returns Nothing, as getVerInfo also does, so these arguments carry neither a device identity
    ''' nor version information for code that reads them through the base class.
    ''' </summary>
    Protected Overrides Function getDevId() As Devices.DeviceIdentity
        Return Nothing
    End Function

    Protected Overrides Function getVerInfo() As VersionInformation
        Return Nothing
    End Function
#End Region

End Class

End Namespace
