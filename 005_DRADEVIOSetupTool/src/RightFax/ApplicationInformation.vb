' Holds what is needed to build an application's sequence: a name of at most 16 characters and a
' target server of the framework's FtpServer type, imported under the alias ServerInformation.
' Both setters validate before storing, and the server field starts as a new instance whose setter
' refuses Nothing. Clone is a typed wrapper over the ICloneable implementation.
Option Explicit On
Option Strict On
Imports DRADEVIO.Framework
Imports DRADEVIO.Framework.Devices
Imports Microsoft.VisualBasic
Imports ServerInformation = DRADEVIO.Framework.Infrastructure.FtpServer

Namespace RightFax

    ''' <summary>
    ''' アプリケーションのシーケンス生成に必要な情報を管理するクラス.
    ''' アプリケーションのシーケンスを生成するには，対象サーバー，
    ''' パラメータセット[種類の異なる複数の処理をまとめたもの]
    ''' を指定する必要があり，
    ''' </summary>
    Public Class ApplicationInformation
        Implements ICloneable


        ''' <summary>アプリケーションの名前</summary>
        Private appName As String = ""

        ''' <summary>対象サーバー</summary>
        Private server As New ServerInformation()

#Region "プロパティ"


        Public Property Name() As String
            Get
                Return Me.appName
            End Get
            Set(ByVal Value As String)
                ' Exactly 16 characters pass and 17 throw; Nothing fails on the Length read with
                ' NullReferenceException instead.
                If (Value.Length > 16) Then
                    Throw New StringLengthOverException()
                End If

                Me.appName = Value
            End Set
        End Property

        ''' <summary>対象サーバー</summary>
        Public Property TargetServer() As ServerInformation
            Get
                Return Me.server
            End Get
            Set(ByVal value As ServerInformation)
                ' Refusing Nothing here keeps server usable by the server.Clone call in
                ' CloneSetting.
                If (IsNothing(value)) Then
                    Throw New NullReferenceException()
                End If

                Me.server = value
            End Set
        End Property

#End Region

        ''' <summary>
        ''' オブジェクトの複製.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CloneSetting() As Object Implements System.ICloneable.Clone
            Dim copyInstance As ApplicationInformation
            ' The copy gets its own ServerInformation, so its server can change alone.
            copyInstance = CType(Me.MemberwiseClone(), ApplicationInformation)
            copyInstance.server = CType(Me.server.Clone(), ServerInformation)
            Return copyInstance
        End Function

        ''' <summary>
        ''' Returns the same copy as CloneSetting, cast so callers get the concrete type without a
        ''' cast of their own.
        ''' </summary>
        Overloads Function Clone() As ApplicationInformation
            Return CType(CloneSetting(), ApplicationInformation)
        End Function
    End Class

End Namespace
