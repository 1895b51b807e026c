Namespace PanelLinkApplications
''' <summary>
''' Status of a scan job left on the panel.
''' </summary>
Public Enum ScanJobStatusTypes
    JobFinishing
End Enum
End Namespace
