' Derives from ApplicationException and adds nothing: the three constructors hand an empty,
' message-only or message-and-cause setup straight to the base class.
Imports System

''' <summary>
''' デバイスの認証設定が不正な場合に発生する例外
''' </summary>
''' <remarks></remarks>
Public Class DeviceAuthenticationFailureException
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
