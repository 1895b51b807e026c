' Declares four exception types derived from ApplicationException. Each has the three usual
' constructors (no arguments, a message, and a message with an inner exception), and each passes
' straight to the base. They add no fields or behaviour, so only the type lets a catch block tell
' the cases apart.
Imports System

Namespace PanelLinkApplications

Public Class InvalidSessionException : Inherits ApplicationException

    Public Sub New()
        MyBase.New()
    End Sub


    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal InnerException As Exception)
        MyBase.New(message, InnerException)
    End Sub

End Class

Public Class DeviceConnectException : Inherits ApplicationException

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal InnerException As Exception)
        MyBase.New(message, InnerException)
    End Sub

End Class

''' <summary>
''' Same shape as the two classes above; only the type name differs.
''' </summary>
Public Class PanelLinkMultiCallException : Inherits ApplicationException
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal InnerException As Exception)
        MyBase.New(message, InnerException)
    End Sub

End Class

''' <summary>
''' The type name must be used exactly as spelled here in any catch block or throw.
''' </summary>
Public Class ParametarSettingException : Inherits ApplicationException
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
    Public Sub New(ByVal message As String, ByVal InnerException As Exception)
        MyBase.New(message, InnerException)
    End Sub
End Class
End Namespace
