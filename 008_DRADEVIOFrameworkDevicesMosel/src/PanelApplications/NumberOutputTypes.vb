Namespace PanelApplications
''' <summary>
''' What a number item outputs (cNumericInfo.InvalidCondition): 0 is the SDK's
''' NUMERICINFOINVALIDCONDITION_STRINGTOSPACE.
''' </summary>
Public Enum NumberOutputTypes
    AlwaysOutputTag = 0
End Enum
End Namespace
