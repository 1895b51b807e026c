' Holds two flags, IsAppointIndex and OverWrite, both False by default; the class only stores them
' and has no behavior of its own.
Namespace PanelApplications
Public Class SaveCondition

    Private isAppoint As Boolean = False
    Private write As Boolean = False

    Public Property IsAppointIndex() As Boolean
        Get
            Return isAppoint
        End Get
        Set(ByVal Value As Boolean)
            isAppoint = Value
        End Set
    End Property

    Public Property OverWrite() As Boolean
        Get
            Return write
        End Get
        Set(ByVal Value As Boolean)
            write = Value
        End Set
    End Property

End Class
End Namespace
