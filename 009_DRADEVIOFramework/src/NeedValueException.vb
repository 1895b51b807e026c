''' <summary>
''' Exception type that, besides the usual message constructors, can record a class name in Source
''' and an interface name read back through TargetInterface.
''' </summary>
Public Class NeedValueException
    Inherits ApplicationException
    Private name As String = ""

#Region " コンストラクタ"
    Public Sub New(ByVal Messeage As String)
        MyBase.New(Messeage)
    End Sub

    Public Sub New(ByVal Message As String, ByVal InnerException As Exception)
        MyBase.New(Message, InnerException)
    End Sub

    ''' <summary>
    ''' This overload runs the parameterless base constructor, so Message is the default
    ''' ApplicationException text, not either argument.
    ''' </summary>
    Public Sub New(ByVal ClassName As String, ByVal InterfaceName As String)
        Me.Source = ClassName
        name = InterfaceName
    End Sub

#End Region

    Public ReadOnly Property TargetInterface() As String
        Get
            Return name
        End Get
    End Property
End Class
