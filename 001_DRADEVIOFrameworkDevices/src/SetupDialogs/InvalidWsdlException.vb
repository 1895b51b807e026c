' Keeps no state beyond ApplicationException; its constructors in the SetupDialogs namespace
' forward an optional message and inner exception to the base as given.
Imports System

Namespace SetupDialogs
''' <summary>
''' 不正なWSDL文書を指定した時に発生する例外
''' </summary>
''' <remarks></remarks>
Public Class InvalidWsdlException
    Inherits ApplicationException

    Public Sub New()
        MyBase.new()
    End Sub
    Public Sub New(ByVal Messeage As String)
        MyBase.new(Messeage)
    End Sub
    Public Sub New(ByVal Message As String, ByVal InnerException As Exception)
        MyBase.new(Message, InnerException)
    End Sub

End Class
End Namespace
