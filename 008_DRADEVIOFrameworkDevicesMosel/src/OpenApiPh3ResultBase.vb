Imports kmwcom = DRADEVIO.Framework.Common

''' <summary>
''' This class defines the methods and properties for Mosel OpenAPI.
''' </summary>
Public Class OpenApiPh3ResultBase
    Inherits OpenApiResultBase

    ''' <summary>
    ''' Starts at 1 until the SDK code is assigned.
    ''' </summary>
    Private errCode As Integer = 1

    ''' <summary>
    ''' Nothing until assigned, so check it before reading its Description.
    ''' </summary>
    Private lastErr As OpenApiLastErrorResult

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Generic function to access the last error information.
    ''' </summary>
    Public Property LastOpenApiError() As OpenApiLastErrorResult
        Get
            Return lastErr
        End Get
        Set(ByVal value As OpenApiLastErrorResult)
            lastErr = value
        End Set
    End Property

    ''' <summary>
    ''' Generic function to access the SDK error information.
    ''' </summary>
    Public Property SdkErrorCode() As Integer
        Get
            Return errCode
        End Get
        Set(ByVal value As Integer)
            errCode = value
        End Set
    End Property

End Class
