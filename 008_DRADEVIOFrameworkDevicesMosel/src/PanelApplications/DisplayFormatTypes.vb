Namespace PanelApplications
''' <summary>
''' How an entry is shown on the panel (cStringInfo.ShowType, cNumericInfo.ShowType): 0 is the
''' device's free or numeric entry.
''' </summary>
Public Enum DisplayFormatTypes
    DefaultFormat = 0
    MixCharacterOnly = 1
End Enum
End Namespace
