' Exception type derived from ApplicationException, with the three usual constructors; each
' forwards to the base and adds nothing.
Imports System

Namespace PanelShared


Public Class DeviceNotConnectException : Inherits ApplicationException

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Messeage As String)
        MyBase.New(Messeage)
    End Sub

    Public Sub New(ByVal Message As String, ByVal InnerException As Exception)
        MyBase.New(Message, InnerException)
    End Sub

End Class

End Namespace
