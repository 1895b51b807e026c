Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications

''' <summary>
''' Root of SystemData\Template.xml: the template applications offered by the application wizard.
''' </summary>
Public Class TemplateHolder

    Private templates As ApplicationList = New ApplicationList

    Public Property TemplateData() As ApplicationList
        Get
            Return templates
        End Get
        Set(ByVal value As ApplicationList)
            templates = value
        End Set
    End Property

End Class
