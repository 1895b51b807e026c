' Exception type with no state of its own; each constructor forwards its message and inner
' exception unchanged to ApplicationException, so catching ApplicationException also catches it.
Imports System

''' <summary>
''' 入力したユーザーが既にログインしている場合に発生する例外
''' </summary>
''' <remarks></remarks>
Public Class AlreadyLoginException
    Inherits ApplicationException

#Region "ログイン例外"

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
