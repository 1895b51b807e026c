Namespace PanelApplications
''' <summary>
''' How a value is written out (cStringInfo.OutputType, cNumericInfo.OutputType).
''' </summary>
Public Enum OutputFormatTypes
    PlaneString = 0
    NoCodeOutputString = 1
End Enum
End Namespace
