' Base record for a network adapter holding an index, description, MAC address text and an
' IP-enabled flag, defaulting to 0, empty strings and False. IComparable orders instances by Index
' alone, which is what lets adapter lists be sorted.
Namespace Network
Public Class NetworkAdapterInformationBase
    Implements IComparable

    Private idx As Integer = 0
    Private descript As String = ""
    Private mac As String = ""
    Private isEnabled As Boolean = False

    Public Property Index() As Integer
        Get
            Return idx
        End Get
        Set(ByVal Value As Integer)
            idx = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return descript
        End Get
        Set(ByVal Value As String)
            descript = Value
        End Set
    End Property

    Public Property MacAddress() As String
        Get
            Return mac
        End Get
        Set(ByVal Value As String)
            mac = Value
        End Set
    End Property

    Public Property IpEnabled() As Boolean
        Get
            Return isEnabled
        End Get
        Set(ByVal Value As Boolean)
            isEnabled = Value
        End Set
    End Property

    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        ' Passing Nothing or an object not derived from this class throws.
        Dim info As NetworkAdapterInformationBase = CType(obj, NetworkAdapterInformationBase)

        ' Ascending by Index: this=2 and other=5 returns -1, so this sorts first; equal indexes
        ' return 0 whatever the other fields hold.
        If info.Index < idx Then
            Return 1
        ElseIf info.Index > idx Then
            Return -1
        Else
            Return 0
        End If
    End Function

End Class
End Namespace
