''' <summary>
''' パスワードが正しくない場合に発生する例外
''' </summary>
''' <remarks></remarks>
Public Class PasswordErrorException
    Inherits ApplicationException
#Region "パスワード例外"

    ''' <summary>
    ''' All three constructors pass their arguments straight to ApplicationException and store
    ''' nothing, so Message and InnerException behave exactly as in the base.
    ''' </summary>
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
