''' <summary>
''' Exception type over ApplicationException that adds no members; its three constructors forward
''' the message and inner exception directly to the base.
''' </summary>
Public Class InvalidStringFormatException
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
