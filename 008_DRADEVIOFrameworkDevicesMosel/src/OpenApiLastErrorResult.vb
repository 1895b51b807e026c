''' <summary>
''' This class defines methods and properties to acccess the error information. 
''' </summary>
Public Class OpenApiLastErrorResult
    Inherits OpenApiResultBase

    ''' <summary>
    ''' Starts as an empty string, so a result with no error text never returns Nothing.
    ''' </summary>
    Private desc As String = ""

    ''' <summary>
    ''' Starts as an empty string until the failing OpenAPI method is recorded.
    ''' </summary>
    Private methodName As String = ""

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Handle the error description. 
    ''' </summary>
    Public Property Description() As String
        Get
            Return desc
        End Get
        Set(ByVal value As String)
            desc = value
        End Set
    End Property

    ''' <summary>
    ''' Handle the OpenAPI.
    ''' </summary>
    Public Property OpenApiMethodName() As String
        Get
            Return methodName
        End Get
        Set(ByVal value As String)
            methodName = value
        End Set
    End Property

End Class
