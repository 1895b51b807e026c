' Base for the parameter types, holding the settings every parameter shares: a name of up to 16
' characters, a display message of up to 96, a button-visible flag and a ParameterType that starts
' as TypeNone. Length limits are enforced in the setters by throwing StringLengthOverException.
Option Explicit On
Option Strict On
Imports DRADEVIO.Framework
Namespace RightFax.CustomParameters

    ''' <summary>
    ''' アプリケーション設定のパラメータを表す為のクラス . 
    ''' </summary>
    Public Class ParameterSetting

        ''' <summary>パラメータの名前</summary>
        Private paraName As String = ""

        ''' <summary>
        ''' Text shown for the parameter; DisplayMessage keeps it to 96 characters.
        ''' </summary>
        Private mess As String = ""
        Private visibled As Boolean = False

        ''' <summary>パラメータの型</summary>
        Private paraType As ParameterType = ParameterType.TypeNone


#Region "プロパティ"

        Public Property Name() As String
            Get
                Return Me.paraName
            End Get
            Set(ByVal Value As String)
                ' Length counts UTF-16 chars, so 16 full-width characters pass and 17 throw;
                ' Nothing throws NullReferenceException here instead.
                If (Value.Length > 16) Then
                    Throw New StringLengthOverException()
                End If

                Me.paraName = Value
            End Set
        End Property

        Public Property DisplayMessage() As String
            Get
                Return Me.mess
            End Get
            Set(ByVal value As String)
                If (value.Length > 96) Then
                    Throw New StringLengthOverException()
                End If

                Me.mess = value
            End Set
        End Property

        Public Property ButtonVisibled() As Boolean
            Get
                Return Me.visibled
            End Get
            Set(ByVal value As Boolean)
                Me.visibled = value
            End Set
        End Property

        ''' <summary>パラメータの型</summary>
        Public Property Type() As ParameterType
            Get
                Return Me.paraType
            End Get
            Set(ByVal Value As ParameterType)
                ' Not checked against the subclass, so any ParameterType is kept.
                Me.paraType = Value
            End Set
        End Property

#End Region

    End Class

End Namespace
