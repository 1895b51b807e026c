' Search-related ApplicationException subclass that holds no data; the region's three constructors
' forward their optional message and cause to the base unchanged.
Imports System

''' <summary>
''' 検索条件種別が既に登録されている場合に発生する例外
''' </summary>
''' <remarks></remarks>

Public Class SameSearchConditionExistException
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
