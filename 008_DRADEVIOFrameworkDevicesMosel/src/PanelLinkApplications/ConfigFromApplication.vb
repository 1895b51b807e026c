' Dialog configuration that names a WSDL file and an XML file; when given this type,
' SetupDialog.showDlg copies them into the edit request's FileWSDL and FileXML fields.
Namespace PanelLinkApplications

Public Class ConfigFromApplication
    Implements IDialogConfiguration


#Region "Property"

    Private wsdPath As String = ""
    Private xmlPath As String = ""
    Public Property WsdlFilePath() As String
        Get
            Return wsdPath
        End Get
        Set(ByVal Value As String)
            wsdPath = Value
        End Set
    End Property

    Public Property XmlFilePath() As String
        Get
            Return xmlPath
        End Get
        Set(ByVal Value As String)
            xmlPath = Value
        End Set
    End Property
#End Region

End Class

End Namespace
