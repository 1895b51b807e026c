Namespace View.ApplicationSetting
''' <summary>
''' Base class and child controls are declared in the designer partial file.
''' </summary>
Public Class NumberTypeEditor
End Class
End Namespace
