' Two unrelated exception types, each deriving directly from ApplicationException, with three
' constructors that forward their arguments unchanged.
Imports System

''' <summary>
''' 本体接続に失敗した場合に発生する例外
''' </summary>
''' <remarks></remarks>
Public Class DeviceConnectException
    Inherits ApplicationException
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
''' Not a subclass of DeviceConnectException, so a handler that catches only that type will not see
''' a timeout.
''' </summary>
Public Class DeviceConnectTimeOutException
    Inherits ApplicationException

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
