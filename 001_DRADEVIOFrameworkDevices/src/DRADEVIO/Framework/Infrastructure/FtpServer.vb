' Keeps the FTP settings of a server (login ID and password, and whether to use a proxy, passive
' mode and anonymous login) on top of the address, port and data status held by
' ServerInformationBase. The base class drives the overrides here. SetDataStatus calls
' checkStatusImple, Equals compares address and port and then calls equalImple, and Clone calls
' getCloneInstance.
Imports DRADEVIO.Framework.Devices
Imports system.Text

Namespace Global.DRADEVIO.Framework.Infrastructure

''' <summary>
''' FTP サーバーのプロトコル情報を管理するクラス
''' </summary>
Public Class FtpServer
    Inherits ServerInformationBase

#Region "メンバー変数"

    ''' <summary>
    ''' Login strings start empty rather than Nothing, and the three flags start False.
    ''' </summary>
    Private id As String = ""
    Private pass As String = ""
    Private proxy As Boolean = False
    Private anony As Boolean = False
    Private passive As Boolean = False

#End Region

#Region "メソッド"

    ''' <summary>
    ''' 自クラスが提供するサーバーの状態をチェックする
    ''' </summary>
    Protected Overrides Function checkStatusImple() As Boolean
        ' No FTP check is added, so the result is the base test: an IP-format address and a port
        ' from 1 to 65535.
        If Not MyBase.checkStatusImple() Then
            Return False
        End If
        Return True
    End Function

    Protected Overrides Function equalImple(ByVal server As ServerInformationBase) As Boolean
        ' Returns False if server is not an FtpServer.
        If Not TypeOf server Is FtpServer Then
            Return False
        End If
        ' Only an FtpServer reaches this point. The result is the base equalImple, which returns
        ' True, so the login, proxy, passive and anonymous settings do not change Equals.
        With CType(server, FtpServer)
            If Not MyBase.equalImple(server) Then
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' 呼び出し元クラスの型を引き継いだインスタンスを生成し、
    ''' 内容をコピーします。
    ''' </summary>
    ''' <returns>生成されたインスタンス</returns>
    Protected Overrides Function getCloneInstance() As ServerInformationBase
        ' MemberwiseClone returns a new FtpServer with every field copied, including the base
        ' address, port and data status.
        Return CType(MemberwiseClone(), FtpServer)
    End Function

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' 匿名ログインを使用するかを取得/設定します。
    ''' </summary>
    Public Property AnonymouseAccess() As Boolean
        Get
            Return anony
        End Get
        Set(ByVal value As Boolean)
            anony = value
        End Set
    End Property

    ''' <summary>
    ''' パッシブモードのFtp接続を行うかを取得/設定します。
    ''' </summary>
    Public Property IsPassiveMode() As Boolean
        Get
            Return passive
        End Get
        Set(ByVal value As Boolean)
            passive = value
        End Set
    End Property

    ''' <summary>
    ''' ログインIDを取得/設定します。
    ''' </summary>
    Public Property LoginId() As String
        Get
            Return id
        End Get
        Set(ByVal value As String)
            id = value
        End Set
    End Property

    ''' <summary>
    ''' ログインパスワードを取得/設定します。
    ''' </summary>
    Public Property LoginPassword() As String
        Get
            Return pass
        End Get
        Set(ByVal value As String)
            pass = value
        End Set
    End Property

    ''' <summary>
    ''' プロキシサーバーを使用するかを取得/設定します。
    ''' </summary>
    Public Property UseProxy() As Boolean
        Get
            Return proxy
        End Get
        Set(ByVal value As Boolean)
            proxy = value
        End Set
    End Property

#End Region

End Class

End Namespace
