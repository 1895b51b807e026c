' Holds one FTP destination on top of the framework's FtpServer base. It adds a server name, a
' login type, a certification method and a data address to the login fields the base already
' holds. The base calls the three overrides: checkStatusImple validates field lengths, equalImple
' compares two settings field by field, and getCloneInstance supplies the copy.
' FtpServerSettingList keeps these settings in order and copies them one at a time.
Namespace PanelApplications
Public Class FtpServerSetting : Inherits DRADEVIO.Framework.Infrastructure.FtpServer

    Private type As FromDeviceLoginTypes = FromDeviceLoginTypes.None
    Private method As DRADEVIO.Framework.Infrastructure.FtpCertificationTypes = DRADEVIO.Framework.Infrastructure.FtpCertificationTypes.Anonymous
    Private txAddr As String = ""
    Private name As String = ""

    Public Property ServerName() As String
        Get
            Return name
        End Get
        Set(ByVal Value As String)
            name = Value
        End Set
    End Property

    Public Property CertificationMethod() As DRADEVIO.Framework.Infrastructure.FtpCertificationTypes
        Get
            Return method
        End Get
        Set(ByVal Value As DRADEVIO.Framework.Infrastructure.FtpCertificationTypes)
            method = Value
        End Set
    End Property

    Public Property CertificationType() As FromDeviceLoginTypes
        Get
            Return type
        End Get
        Set(ByVal Value As FromDeviceLoginTypes)
            type = Value
        End Set
    End Property

    Public Property DataTxAddress() As String
        Get
            Return txAddr
        End Get
        Set(ByVal Value As String)
            txAddr = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns False at the first length rule that fails. The address may be 0 to 96 characters,
    ''' the login ID 1 to 47 and the password 0 to 31. For example, a 47-character ID passes and a
    ''' 48-character one fails, and an empty address passes while an empty ID does not.
    ''' </summary>
    Protected Overrides Function checkStatusImple() As Boolean

        '--------------
        'データ通信アドレスの文字数は96
        '--------------
        If DataTxAddress.Length > 96 Then Return False

        If DataTxAddress.Length > 96 Then Return False

        If LoginId.Length = 0 OrElse LoginId.Length > 47 Then Return False

        '--------------
        'パスの文字数は31
        '--------------
        If LoginPassword.Length > 31 Then Return False

        Return True

    End Function

    ''' <summary>
    ''' The argument must be an FtpServerSetting, or DirectCast throws. Two settings that differ
    ''' only in ServerName or CertificationType compare equal, because neither field is checked
    ''' here.
    ''' </summary>
    Protected Overrides Function equalImple(ByVal server As DRADEVIO.Framework.Infrastructure.ServerInformationBase) As Boolean

        With DirectCast(server, FtpServerSetting)
            If Not .CertificationMethod.Equals(CertificationMethod) Then Return False
            If Not .DataTxAddress.Equals(DataTxAddress) Then Return False
            If Not .AnonymouseAccess.Equals(AnonymouseAccess) Then Return False
            If Not .IsPassiveMode.Equals(IsPassiveMode) Then Return False
            If Not .LoginId.Equals(LoginId) Then Return False
            If Not .LoginPassword.Equals(LoginPassword) Then Return False
            If Not .UseProxy.Equals(UseProxy) Then Return False
        End With

        Return True

    End Function

    ''' <summary>
    ''' The fields this class adds are strings and enum values, so a memberwise copy gives the clone
    ''' its own copies of them.
    ''' </summary>
    Protected Overrides Function getCloneInstance() As DRADEVIO.Framework.Infrastructure.ServerInformationBase
        Return DirectCast(MyBase.MemberwiseClone, FtpServerSetting)
    End Function

End Class

Public Class FtpServerSettingList : Inherits CollectionBase

    Default Public Property Item(ByVal index As Integer) As FtpServerSetting
        Get
            Return DirectCast(MyBase.List(index), FtpServerSetting)
        End Get
        Set(ByVal Value As FtpServerSetting)
            MyBase.List(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a new list holding the result of each setting's Clone, in the same order, so
    ''' replacing or editing entries in the copy does not touch this list.
    ''' </summary>
    Public Function Clone() As FtpServerSettingList

        Dim ret As New FtpServerSettingList

        For index As Integer = 0 To List.Count - 1
            ret.Add(CType(Item(index).Clone, FtpServerSetting))
        Next

        Return ret

    End Function

    ''' <summary>
    ''' Returns the index at which the setting was stored.
    ''' </summary>
    Public Function Add(ByVal item As FtpServerSetting) As Integer
        Return MyBase.List.Add(item)
    End Function

End Class
End Namespace
