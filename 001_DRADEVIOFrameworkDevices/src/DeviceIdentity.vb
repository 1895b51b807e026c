Imports System
Imports System.Collections
Imports DRADEVIO

''' <summary>
''' デバイスの識別情報を提供する．
''' </summary>
''' <remarks></remarks>
Public Class DeviceIdentity
    Implements ICloneable

    ''' <summary>
    ''' プロパティAddressとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private addr As Boolean = False

    ''' <summary>
    ''' Starts as an empty string, as do all the other string fields here, never Nothing.
    ''' </summary>
    Public Property CompanyName() As String
        Get
            Return company
        End Get
        Set(ByVal value As String)
            company = value
        End Set
    End Property

    ''' <summary>
    ''' The copy comes from the overridable cloneImple, so each derived identity decides which
    ''' fields are copied.
    ''' </summary>
    Public Function Clone() As DeviceIdentity
        Return cloneImple()
    End Function

    Protected Overridable Function cloneImple() As DeviceIdentity
        Dim temp As DeviceIdentity
        Return temp
    End Function

    ''' <summary>
    ''' プロパティMacAddressとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private macAddr As String = ""
    ''' <summary>
    ''' プロパティCompanyNameとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private company As String = ""
    ''' <summary>
    ''' プロパティProductNameとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private prdName As String = ""
    ''' <summary>
    ''' プロパティProductIdとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private prdId As String = ""
    ''' <summary>
    ''' プロパティHostNameとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private host As String = ""
    ''' <summary>
    ''' プロパティIpAddressとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private ip As String = ""
    ''' <summary>
    ''' プロパティSysNameとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private sys As String = ""
    ''' <summary>
    ''' プロパティOpenApiSettingとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private api As New OpenApi.OpenApiInformation
    ''' <summary>
    ''' プロパティDeviceOperatorとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private ope As New [Operator]
    ''' <summary>
    ''' プロパティIsDevicePasswordSaveとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private devPass As Boolean = False
    ''' <summary>
    ''' プロパティPasswordSaveとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private apiPass As Boolean = False
    ''' <summary>
    ''' プロパティSupportedVersionsとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private verList As New VersionList
    ''' <summary>
    ''' プロパティRegisterdNameとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private name As String = ""

    ''' <summary>
    ''' ICloneable.Clone routes through the typed Clone so both return the same kind of copy.
    ''' </summary>
    Public Function CloneSetting() As Object Implements System.ICloneable.Clone
        Return Clone()
    End Function

    ''' <summary>
    ''' 操作を行うユーザータイプ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DeviceOperator() As [Operator]
        Get
            ' Defaults to a new Operator, which is AdminLogin with an empty password.
            Return ope
        End Get
        Set(ByVal value As [Operator])
            ope = value
        End Set
    End Property

    ''' <summary>
    ''' デバイスホスト名
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property HostName() As String
        Get
            Return host
        End Get
        Set(ByVal value As String)
            host = value
        End Set
    End Property

    ''' <summary>
    ''' デバイスのIPアドレス
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IpAddress() As String
        Get
            Return ip
        End Get
        Set(ByVal value As String)
            ip = value
        End Set
    End Property

    ''' <summary>
    '''プロパティの値を取得または設定する．True ならば，Addressの容量のみの情報が取得される．
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsAddressOnly() As Boolean
        Get
            ' Defaults to False, meaning full information is requested rather than only address
            ' capacity.
            Return addr
        End Get
        Set(ByVal value As Boolean)
            addr = value
        End Set
    End Property

    ''' <summary>
    ''' デバイスへのアクセス時に使用するパスワードを保持するかどうか
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsDevicePasswordSave() As Boolean
        Get
            Return devPass
        End Get
        Set(ByVal value As Boolean)
            ' Defaults to False; only records whether the device password is kept, storing no
            ' password itself.
            devPass = value
        End Set
    End Property

    ''' <summary>
    ''' OpenApiへのアクセス時に使用するパスワードを保持するかどうか
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsOpenApiPasswordSave() As Boolean
        Get
            Return apiPass
        End Get
        Set(ByVal value As Boolean)
            ' Defaults to False; the OpenApi password itself lives in OpenApiSetting.Password.
            apiPass = value
        End Set
    End Property

    ''' <summary>
    ''' デバイスのMacアドレス
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MacAddress() As String
        Get
            Return macAddr
        End Get
        Set(ByVal value As String)
            ' DeviceFactoryBase.DisposeDevice uses this value as the key when removing the device
            ' from its table.
            macAddr = value
        End Set
    End Property

    ''' <summary>
    ''' デバイスに設定しているOpenApiの情報
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OpenApiSetting() As OpenApi.OpenApiInformation
        Get
            Return api
        End Get
        Set(ByVal value As OpenApi.OpenApiInformation)
            ' Stores the reference given, not a copy; each identity otherwise starts with its own
            ' OpenApiInformation.
            api = value
        End Set
    End Property

    ''' <summary>
    ''' デバイスのモデルID
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ProductId() As String
        Get
            Return prdId
        End Get
        Set(ByVal value As String)
            prdId = value
        End Set
    End Property

    ''' <summary>
    ''' デバイスのモデル名
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ProductName() As String
        Get
            Return prdName
        End Get
        Set(ByVal value As String)
            prdName = value
        End Set
    End Property

    ''' <summary>
    ''' デバイスがサポートしているOpenApiのバージョン
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SupportedVersions() As VersionList
        Get
            Return verList
        End Get
        Set(ByVal value As VersionList)
            ' Stores the reference given; callers that change the list afterwards change this
            ' identity's list too.
            verList = value
        End Set
    End Property

    ''' <summary>
    ''' デバイスのSysName
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SysName() As String
        Get
            Return sys
        End Get
        Set(ByVal value As String)
            sys = value
        End Set
    End Property

    ''' <summary>
    ''' 登録されたユーザーの属性
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RegistName() As String
        Get
            Return name
        End Get
        Set(ByVal value As String)
            name = value
        End Set
    End Property
End Class

''' <summary>
''' デバイスの識別情報のコレクション
''' </summary>
''' <remarks></remarks>
Public Class DeviceIdentityList
    Inherits CollectionBase

    ''' <summary>
    ''' Typed wrapper over CollectionBase; returns the index at which the item was stored.
    ''' </summary>
    Public Function Add(ByVal item As DeviceIdentity) As Integer
        Return (List.Add(item))
    End Function

    Default Property Item(ByVal index As Integer) As DeviceIdentity
        Get
            ' An index outside the list throws ArgumentOutOfRangeException from CollectionBase.
            Return DirectCast(List(index), DeviceIdentity)
        End Get
        Set(ByVal value As DeviceIdentity)
            List(index) = value
        End Set
    End Property

End Class
