' Lives in the Search namespace and derives directly from ApplicationException, relaying each
' constructor's message and inner exception unchanged and adding no members.
Imports System

Namespace Search
''' <summary>
''' 現在検索していない場合に発生する例外クラス
''' </summary>
''' <remarks></remarks>
Public Class NotSearchingException
    Inherits ApplicationException
#Region "検索例外"

    Public Sub New()
        MyBase.new()
    End Sub

    Public Sub New(ByVal Messeage As String)
        MyBase.new(Messeage)
    End Sub

    Public Sub New(ByVal Message As String, ByVal InnerException As Exception)
        MyBase.new(Message, InnerException)
    End Sub

#End Region

End Class
End Namespace
