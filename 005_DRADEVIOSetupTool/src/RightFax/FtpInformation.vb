' Holds FTP login settings, user id, password, passive mode and port, with each setter checking
' its range before storing. The fields start as empty strings and port 0, values that the UserId,
' Password and Port setters themselves refuse, so an instance keeps them only until those
' properties are set. CloneSetting implements ICloneable with a memberwise copy, and Clone wraps
' it with the concrete return type.
Option Explicit On
Option Strict On
Imports DRADEVIO.Framework
Namespace RightFax
    ''' <summary>FTP用情報格納クラス</summary>
    ''' <remarks></remarks>
    Public Class FtpInformation
        Implements ICloneable

#Region "メンバー"

        ''' <summary>ユーザーID</summary>
        ''' <remarks></remarks>
        Dim id As String = ""

        ''' <summary>パスワード</summary>
        ''' <remarks></remarks>
        Dim pass As String = ""

        ''' <summary>パッシブ</summary>
        ''' <remarks></remarks>
        Dim pasv As Boolean = False

        ''' <summary>ポート番号</summary>
        ''' <remarks></remarks>
        Dim num As Integer = 0
#End Region

#Region "プロパティ"

        ''' <summary>ユーザーID</summary>
        ''' <remarks></remarks>
        Public Property UserId() As String
            Get
                Return id
            End Get
            Set(ByVal value As String)
                ' Empty text fails too, with the same StringLengthOverException, so 1 to 47
                ' characters pass; Nothing fails earlier with NullReferenceException.
                If (value.Length > 47 OrElse value.Length = 0) Then
                    Throw New StringLengthOverException()
                End If
                id = value
            End Set
        End Property

        ''' <summary>パスワード</summary>
        ''' <remarks></remarks>
        Public Property Password() As String
            Get
                Return pass
            End Get
            Set(ByVal value As String)
                ' Accepts 1 to 31 characters on the same terms as UserId.
                If (value.Length > 31 OrElse value.Length = 0) Then
                    Throw New StringLengthOverException()
                End If
                pass = value
            End Set
        End Property

        ''' <summary>パッシブ有効・無効</summary>
        ''' <remarks></remarks>
        Public Property IsPasv() As Boolean
            Get
                Return pasv
            End Get
            Set(ByVal Value As Boolean)
                pasv = Value
            End Set
        End Property

        ''' <summary>ポート番号</summary>
        ''' <remarks></remarks>
        Public Property Port() As Integer
            Get
                Return num
            End Get
            Set(ByVal Value As Integer)
                ' 1 to 65535 is the TCP port range; 0 and 65536 throw
                ' InvalidValueSettingException.
                If (Value < 1 OrElse Value > 65535) Then
                    Throw New InvalidValueSettingException()
                End If
                num = Value
            End Set
        End Property
#End Region

#Region "イメージコピー"
        ''' <summary>
        ''' オブジェクトの複製.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>ICloneable使用</remarks>
        Public Function CloneSetting() As Object Implements System.ICloneable.Clone
            Dim copyInstance As FtpInformation
            ' Every field is a String, Boolean or Integer, and strings can't change, so the
            ' shallow copy shares nothing that either instance can alter.
            copyInstance = CType(Me.MemberwiseClone(), FtpInformation)
            Return copyInstance
        End Function

        Overloads Function Clone() As FtpInformation
            Return CType(CloneSetting(), FtpInformation)
        End Function

#End Region

    End Class

End Namespace
