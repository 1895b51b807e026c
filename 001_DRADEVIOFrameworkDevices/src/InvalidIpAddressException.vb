' Thin ApplicationException subclass: the three constructors in the region pass their arguments
' through unchanged, so Message and InnerException come from the base class.
Imports System

''' <summary>
''' 入力したIPアドレスが不正な場合発生する例外
''' </summary>
''' <remarks></remarks>
Public Class InvalidIpAddressException
    Inherits ApplicationException


#Region "パラメータ例外"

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
