Imports DRADEVIO.Framework.Devices
Imports System.Xml.Serialization

Namespace Global.DRADEVIO.Framework.Infrastructure

''' <summary>
''' サーバー情報の基底クラス
''' </summary>
Public MustInherit Class ServerInformationBase
    Implements ICloneable

#Region "メンバー変数"

    Private addr As String = ""
    Private no As Long = 0
    ''' <summary>
    ''' Starts as NoUpdateData. SetDataStatus or the DataStatus setter change it.
    ''' </summary>
    Private state As Framework.Devices.ApplicationData.DataStatusTypes = Framework.Devices.ApplicationData.DataStatusTypes.NoUpdateData

#End Region

#Region "メソッド"

    ''' <summary>
    ''' 呼び出し元クラスの型を引き継いだインスタンスを生成します。
    ''' </summary>
    ''' <returns>生成されたインスタンス</returns>
    Protected MustOverride Function getCloneInstance() As ServerInformationBase

    ''' <summary>
    ''' サーバーの状態をチェックし、エラー状態の場合は
    ''' State に設定する
    ''' </summary>
    Protected Overridable Function checkStatusImple() As Boolean
        ' Any exception from the format check, including the one thrown here, is caught and turned
        ' into False.
        Try
            If Not Framework.Utilities.StringUtils.IsIpAddressFormat(Address) Then
                Throw New InvalidIpAddressFormatException
            End If
        Catch ex As Exception
            Return False
        End Try

        ' Port 0, negative values and values above 65535 give False. The property is Long, so
        ' larger values can be stored before this check runs.
        If Port <= 0 OrElse Port > 65535 Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' 値型のコピーインスタンスを生成します。
    ''' </summary>
    ''' <returns></returns>
    Public Function Clone() As ServerInformationBase
        ' The subclass makes the copy, so Clone returns the caller's derived type.
        Return getCloneInstance()
    End Function

    Public Function CloneObject() As Object Implements ICloneable.Clone
        Return Clone()
    End Function

    ''' <summary>
    ''' 対象のサーバーが同一かを取得します。
    ''' </summary>
    ''' <param name="server">比較するサーバー情報</param>
    ''' <returns>
    ''' True：同一のサーバー
    ''' False：異なるサーバー
    ''' </returns>
    Public Function Equals(ByVal server As ServerInformationBase) As Boolean
        ' server must not be Nothing. Address is compared with String.Equals, which is ordinal and
        ' case-sensitive.
        With server
            If Not .Address.Equals(Address) Then
                Return False
            End If
            If Not .Port.Equals(Port) Then
                Return False
            End If
        End With
        If Not equalImple(server) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' パケットの相違点が、それぞれのパケット固有であれば
    ''' 呼ばれるメソッド
    ''' </summary>
    ''' <param name="server">判定するサーバー情報</param>
    ''' <returns>
    ''' True：同一のサーバー
    ''' False：異なるサーバー
    ''' </returns>
    ''' <remarks>
    ''' Address, Port のチェックの必要がなければオーバーライドしたメソッド中でそのチェック処理をしないようにしてください。
    ''' </remarks>
    Protected Overridable Function equalImple(ByVal server As ServerInformationBase) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' サーバーの状態をチェックし、エラー状態の場合は State に設定する
    ''' </summary>
    Public Sub SetDataStatus()
        ' This only ever sets ErrorDataExist. A passing check leaves the current status unchanged,
        ' so an earlier error remains.
        If Not checkStatusImple() Then
            state = Framework.Devices.ApplicationData.DataStatusTypes.ErrorDataExist
        End If
    End Sub

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' サーバーアドレスを取得/設定します。
    ''' </summary>
    Public Property Address() As String
        Get
            Return addr
        End Get
        Set(ByVal value As String)
            addr = value
        End Set
    End Property

    ''' <summary>
    ''' 状態を識別します
    ''' </summary>
    <XmlIgnore()> _
    Public Property DataStatus() As Framework.Devices.ApplicationData.DataStatusTypes
        Get
            Return state
        End Get
        Set(ByVal value As Framework.Devices.ApplicationData.DataStatusTypes)
            state = value
        End Set
    End Property

    ''' <summary>
    ''' サーバーポート番号を取得/設定します。
    ''' </summary>
    Public Property Port() As Long
        Get
            Return no
        End Get
        Set(ByVal value As Long)
            no = value
        End Set
    End Property

#End Region

End Class

End Namespace
