Namespace PanelApplications
''' <summary>
''' How the panel treats a setup item (cSetupItem.Show).
''' </summary>
Public Enum SetupItemOperationType
    Operationable = 0
    HideItem = 1
    FromDevice = 2
End Enum
End Namespace
