' Describes a text parameter such as a password, IP address, mail address or full-width text,
' adding to ParameterSetting a default value of up to 256 characters and two flags, one marking
' password-style input and one for ASCII-keyboard-only entry.
Option Explicit On
Option Strict On
Imports DRADEVIO.Framework
Namespace RightFax.CustomParameters
    ''' <summary>パスワード,IPアドレス,メールアドレス,全角文字クラス</summary>
    Public Class StringType
        Inherits ParameterSetting


#Region "メンバー"
        ''' <summary>設定値</summary>
        ''' <remarks></remarks>
        Dim value As String = ""
        ''' <summary>パスワードなどを含む文字入力かどうか</summary>
        ''' <remarks></remarks>
        Dim pass As Boolean = False
        ''' <summary>ASCIIキーボードが使用可能かどうか</summary>
        ''' <remarks></remarks>
        Dim key As Boolean = False
#End Region

#Region "プロパティ"

        ''' <summary>
        ''' デフォルト値の設定プロパティ
        ''' </summary>
        ''' <remarks></remarks>
        Public Property DefaultValue() As String
            Get
                ' In Get, value names the field, since only the setter has a parameter of that
                ' name.
                Return value
            End Get
            Set(ByVal value As String)
                ' Here value is the parameter, which hides the field, so the store below needs
                ' Me.value; 256 characters pass and 257 throw.
                If (value.Length > 256) Then
                    Throw New StringLengthOverException()
                End If
                Me.value = value
            End Set
        End Property

        ''' <summary>
        ''' パスワードかどうか設定するプロパティ
        ''' </summary>
        ''' <remarks></remarks>
        Public Property IsPassword() As Boolean
            Get
                Return pass
            End Get
            Set(ByVal value As Boolean)
                pass = value
            End Set
        End Property

        Public Property CanUseAsciiKeyboardOnly() As Boolean
            Get
                Return key
            End Get
            Set(ByVal value As Boolean)
                key = value
            End Set
        End Property
#End Region


    End Class

End Namespace
