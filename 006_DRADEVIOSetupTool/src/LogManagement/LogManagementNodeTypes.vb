' Node kinds for log management; TypeNone is zero, and the others are 1 and 2.
Namespace LogManagement
    Public Enum LogManagementNodeTypes
        TypeNone = 0
        LogManagementNode
        ServerNode
    End Enum
End Namespace
