' Exception type in the PanelApplicationShared namespace; its constructors forward nothing, a
' message, or a message and inner exception to ApplicationException, and it adds no state.
Imports System

Namespace PanelApplicationShared
''' <summary>
''' 指定したアプリケーションに対し指定されたインデックスが存在しない場合に発生する例外
''' </summary>
''' <remarks></remarks>
Public Class ApplicationIndexNotFoundException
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
