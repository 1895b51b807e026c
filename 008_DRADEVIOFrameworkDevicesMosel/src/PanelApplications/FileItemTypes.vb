Namespace PanelApplications
''' <summary>
''' The hidden file type of a RightFax application; the value is the position in the Frmt choices
''' (TIFF, PDF, Native) that ElementFactory.CreateFormatChoices builds.
''' </summary>
Public Enum FileItemTypes
    Tiff = 0
    Pdf = 1
    Native = 2
End Enum
End Namespace
