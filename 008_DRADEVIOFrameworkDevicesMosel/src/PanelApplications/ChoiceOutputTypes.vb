Namespace PanelApplications
''' <summary>
''' What a choice outputs (cSelection.ValidItem). constValue is the setup tool's name for the tag
''' and data that ElementFactory gives every choice.
''' </summary>
Public Enum ChoiceOutputTypes
    NoOutputTag = 0
    OutputTagAndData = 1
    constValue = OutputTagAndData
End Enum
End Namespace
