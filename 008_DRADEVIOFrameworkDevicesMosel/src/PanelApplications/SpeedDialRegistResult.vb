' Result object that adds a registration count, starting at 0, to its result base.
Namespace PanelApplications
Public Class SpeedDialRegistResult : Inherits OpenApiPh3ResultBase

    Private reg As Integer = 0

    Public Property RegistCount() As Integer
        Get
            Return reg
        End Get
        Set(ByVal Value As Integer)
            reg = Value
        End Set
    End Property

End Class
End Namespace
