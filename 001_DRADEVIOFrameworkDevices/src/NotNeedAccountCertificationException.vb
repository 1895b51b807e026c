' Set apart from other failures only by its type; all three constructors delegate to
' ApplicationException with the same arguments and store nothing else.
Imports System

''' <summary>
''' アカウント認証に対応しない業務をログインしようとした場合に発生する例外
''' </summary>
''' <remarks></remarks>
Public Class NotNeedAccountCertificationException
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
