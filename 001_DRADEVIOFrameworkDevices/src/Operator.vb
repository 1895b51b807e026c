' Holds the user kind and password used when acting on a device, starting as an administrator with
' an empty password. Both clone methods return a MemberwiseClone, a shallow copy. Since the fields
' are an enum value and an immutable string, changing the copy leaves the source untouched.
Imports System

''' <summary>
''' デバイスに対する操作を行うユーザーの情報を提供する．
''' </summary>
''' <remarks></remarks>
Public Class [Operator]
    Implements ICloneable
    ''' <summary>
    ''' ログインユーザーの種別を取得または設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private login As LoginUserType = LoginUserType.AdminLogin
    ''' <summary>
    ''' プロパティPasswordを表す
    ''' </summary>
    ''' <remarks></remarks>
    Private pass As String = ""

    ''' <summary>
    ''' Typed wrapper over CloneSetting; the CType cannot fail because MemberwiseClone keeps the
    ''' runtime type, which is always an Operator.
    ''' </summary>
    Public Overloads Function Clone() As [Operator]
        Return CType(CloneSetting(), [Operator])
    End Function

    Public Function CloneSetting() As Object Implements System.ICloneable.Clone
        Return MemberwiseClone()
    End Function

    ''' <summary>
    ''' ログインユーザーに設定されているパスワードを取得|設定する
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Password() As String
        Get
            Return pass
        End Get
        Set(ByVal value As String)
            pass = value
        End Set
    End Property

    ''' <summary>
    ''' ログインユーザーの種別を取得|設定する
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UserType() As LoginUserType
        Get
            Return login
        End Get
        Set(ByVal value As LoginUserType)
            login = value
        End Set
    End Property

End Class
