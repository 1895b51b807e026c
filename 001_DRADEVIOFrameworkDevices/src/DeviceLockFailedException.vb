' Adds no members beyond three constructors, each passing its message and inner exception, if any,
' directly to ApplicationException.
Imports System

''' <summary>
''' デバイスのロックに失敗した時に発生する例外
''' </summary>
''' <remarks></remarks>
Public Class DeviceLockFailedException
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
