' A plain ApplicationException subclass with no extra fields; its constructors relay the optional
' message and inner exception to the base unchanged.
Imports System

''' <summary>
''' デバイスから情報が取得できない時に発生する例外
''' </summary>
''' <remarks></remarks>
Public Class DeviceInformationAccessFailureException
    Inherits ApplicationException
    Public Sub New()
        MyBase.new()
    End Sub
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
    Public Sub New(ByVal message As String, ByVal InnerException As Exception)
        MyBase.New(message, InnerException)
    End Sub
End Class
