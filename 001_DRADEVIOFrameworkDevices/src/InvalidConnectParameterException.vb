' Carries only what ApplicationException carries; the constructors forward no arguments, a
' message, or a message with its causing exception to the base.
Imports System

''' <summary>
''' 機能セット設定の内容が不正な場合に発生する例外
''' </summary>
''' <remarks></remarks>
Public Class InvalidConnectParameterException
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
