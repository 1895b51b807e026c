' One scan job record that links a job id with an addressee id and an addressee name; all three
' are plain read-write values that default to 0, 0 and an empty string.
Namespace PanelLinkApplications

Public Class ScanJob

#Region "Property"


    Private a_id As Integer = 0
    Public Property AddresseeId() As Integer
        Get
            Return a_id
        End Get
        Set(ByVal Value As Integer)
            a_id = Value
        End Set
    End Property

    Private name As String = ""
    Public Property AddresseeName() As String
        Get
            Return name
        End Get
        Set(ByVal Value As String)
            name = Value
        End Set
    End Property


    Private j_id As Integer = 0
    Public Property JobId() As Integer
        Get
            Return j_id
        End Get
        Set(ByVal Value As Integer)
            j_id = Value
        End Set
    End Property

#End Region

End Class

End Namespace
