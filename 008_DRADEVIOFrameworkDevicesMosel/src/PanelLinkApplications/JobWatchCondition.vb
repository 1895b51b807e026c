' Adds a JobType that defaults to AddressInformation. Because it is declared Shadows, it is
' reached only through a JobWatchCondition reference; a JobWatchConditionBase reference sees the
' base member instead.
Imports DRADEVIO.Framework.Devices.Job


Namespace PanelLinkApplications


Public Class JobWatchCondition : Inherits JobWatchConditionBase

#Region "Property"

    Private enumjob As JobTypes = JobTypes.AddressInformation
    Public Shadows Property JobType() As JobTypes
        Get
            Return enumjob
        End Get
        Set(ByVal Value As JobTypes)
            enumjob = Value

        End Set
    End Property
#End Region

End Class

End Namespace
