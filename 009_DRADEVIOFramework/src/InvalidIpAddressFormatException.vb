''' <summary>
''' Exception type derived from ApplicationException; each of its three constructors passes its
''' arguments unchanged to the base, and it adds no state.
''' </summary>
Public Class InvalidIpAddressFormatException
    Inherits ApplicationException
#Region " コンストラクタ"

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal Messeage As String)
        MyBase.New(Messeage)
    End Sub

    Public Sub New(ByVal Message As String, ByVal InnerException As Exception)
        MyBase.New(Message, InnerException)
    End Sub

#End Region

End Class
