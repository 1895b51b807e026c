' A small exception family for OpenApi calls: OpenApiException derives from ApplicationException,
' and the access-failure, not-supported and timeout types derive from it. None adds state, so one
' catch of OpenApiException covers all four.
Imports System

Namespace OpenApi

#Region "OpenApi接続時例外"

''' <summary>
''' デバイスとのOpenApi通信ができない場合に発生する例外
''' </summary>
''' <remarks></remarks>
Public Class OpenApiException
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
''' OpenApi機能の実装を取得できない場合
''' </summary>
''' <remarks></remarks>
Public Class OpenApiAccessFailureException
    Inherits OpenApiException
    ''' <summary>
    ''' Subclass of OpenApiException, so handlers for that base catch it as well as handlers for its
    ''' own type.
    ''' </summary>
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
''' OpenApiのバージョンにより，実行されない場合に発生する例外
''' </summary>
''' <remarks></remarks>
Public Class OpenApiNotSupportException
    Inherits OpenApiException
    ''' <summary>
    ''' Also an OpenApiException subclass; catch it before the base type if it needs separate
    ''' handling.
    ''' </summary>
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

Public Class OpenApiTimeoutException
    Inherits OpenApiException

    ''' <summary>
    ''' A catch for OpenApiException also receives this timeout type; it is unrelated to
    ''' DeviceConnectTimeOutException.
    ''' </summary>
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

#End Region

End Namespace
