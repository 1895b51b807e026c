Namespace User
''' <summary>
''' One address-book (speed dial) entry to register on the device: Index is its speed-dial number,
''' Address the fax number or e-mail address of its AddressType.
''' </summary>
Public Class AddressInformation
    Inherits DRADEVIO.Framework.Devices.UserSetting.AddressInformationBase

    Private myId As String = ""
    Private myName As String = ""
    Private myAddress As String = ""
    Private myIndex As Integer = 0

    Public Property Id() As String
        Get
            Return myId
        End Get
        Set(ByVal value As String)
            myId = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return myName
        End Get
        Set(ByVal value As String)
            myName = value
        End Set
    End Property

    Public Property Address() As String
        Get
            Return myAddress
        End Get
        Set(ByVal value As String)
            myAddress = value
        End Set
    End Property

    Public Property Index() As Integer
        Get
            Return myIndex
        End Get
        Set(ByVal value As Integer)
            myIndex = value
        End Set
    End Property

End Class
End Namespace
