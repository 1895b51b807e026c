Namespace OpenApi
''' <summary>
''' OpenApiのネットワーク上の設定
''' </summary>
''' <remarks></remarks>
Public Class OpenApiInformation

#Region "OpenApi接続先情報"


    ''' <summary>
    ''' プロパティuse_SSL として使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private ssl As Boolean = False

    ''' <summary>
    ''' プロパティn_portとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private n_port As Integer = 0

    ''' <summary>
    ''' プロパティs_Portとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private s_Port As Integer = 0

    ''' <summary>
    ''' プロパティtimeとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private time As Integer = 0

    ''' <summary>
    ''' プロパティacntとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private acnt As String = ""

    ''' <summary>
    ''' プロパティpassとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private pass As String = ""

    ''' <summary>
    ''' プロパティaccTypeとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private accType As AccessType = AccessType.NoPassword

    ''' <summary>
    ''' プロパティverとして使用する
    ''' </summary>
    ''' <remarks></remarks>
    Private ver As New VersionInformation

    ''' <summary>
    ''' 通信の方式を表す．Trueならば，SSL通信となる．
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UseSsl() As Boolean
        Get
            ' When True the SslPort applies and NormalPort is not used, per the property notes.
            Return ssl
        End Get
        Set(ByVal value As Boolean)
            ssl = value
        End Set
    End Property

    ''' <summary>
    ''' Normalポート番号．SSL通信時は，値を使わない.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NormalPort() As Integer
        Get
            ' Defaults to 0 until set; no range check is made on the port number.
            Return n_port
        End Get
        Set(ByVal value As Integer)
            n_port = value
        End Set
    End Property

    ''' <summary>
    ''' Sslポート番号
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SslPort() As Integer
        Get
            Return s_Port
        End Get
        Set(ByVal value As Integer)
            s_Port = value
        End Set
    End Property

    ''' <summary>
    ''' OpenApiの認証用アカウント
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Account() As String
        Get
            Return acnt
        End Get
        Set(ByVal value As String)
            acnt = value
        End Set
    End Property

    ''' <summary>
    ''' OpenApiの認証用パスワード
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Password() As String
        Get
            ' Held as a plain string and compared ordinally in EqualsData.
            Return pass
        End Get
        Set(ByVal value As String)
            pass = value
        End Set
    End Property

    ''' <summary>
    ''' Timeout時間（ms）
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TimeOut() As Integer
        Get
            ' Milliseconds, so 30000 means 30 seconds; defaults to 0 until set.
            Return time
        End Get
        Set(ByVal value As Integer)
            time = value
        End Set
    End Property

    ''' <summary>
    ''' OpenApiの認証設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AccessMode() As AccessType
        Get
            Return accType
        End Get
        Set(ByVal value As AccessType)
            accType = value
        End Set
    End Property

    ''' <summary>
    ''' OpenApiのバージョン
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Version() As VersionInformation
        Get
            ' Stores the reference given, not a copy.
            Return ver
        End Get
        Set(ByVal value As VersionInformation)
            ver = value
        End Set
    End Property

    ''' <summary>
    ''' Compares access mode, account, normal port, password, SSL port and SSL flag; TimeOut and
    ''' Version are not compared, so settings differing only there count as equal.
    ''' </summary>
    Public Function EqualsData(ByVal api As OpenApiInformation) As Boolean
        ' Returns False at the first mismatch; api must not be Nothing, or reading its properties
        ' throws.
        If accType <> api.AccessMode Then
            Return False
        End If
        ' String.Equals is ordinal and case-sensitive; a Nothing Account on api gives False.
        If Not acnt.Equals(api.Account) Then
            Return False
        End If
        If n_port <> api.NormalPort Then
            Return False
        End If
        If Not pass.Equals(api.Password) Then
            Return False
        End If
        If s_Port <> api.SslPort Then
            Return False
        End If
        If ssl <> api.UseSsl Then
            Return False
        End If
        Return True
    End Function

#End Region

End Class
End Namespace
