''' <summary>
''' ApplicationException subclass with no state of its own; the message-only, message-plus-inner and
''' parameterless constructors each just call the matching base constructor.
''' </summary>
Public Class InvalidValueSettingException
    Inherits ApplicationException

#Region " コンストラクタ"

    Public Sub New(ByVal Messeage As String)
        MyBase.New(Messeage)
    End Sub

    Public Sub New(ByVal Message As String, ByVal InnerException As Exception)
        MyBase.New(Message, InnerException)
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

End Class
