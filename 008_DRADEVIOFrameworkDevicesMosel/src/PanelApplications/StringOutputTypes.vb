Namespace PanelApplications
''' <summary>
''' What a string item outputs (cStringInfo.InvalidCondition): 0 is the SDK's
''' STRINGINFOINVALIDCONDITION_OUTPUTINVALIDCHAR.
''' </summary>
Public Enum StringOutputTypes
    AlwaysOutputTag = 0
    Normal = 1
End Enum
End Namespace
