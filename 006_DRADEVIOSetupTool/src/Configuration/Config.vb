' Holds the application settings in one shared instance loaded from an XML file. GetInstance must
' be called first: it loads the file and records its path. After that, callers read or change the
' properties and the search range list. SaveToFile then writes the instance back to the recorded
' path.
Imports System.Xml.Serialization
Imports System.IO

Namespace Configuration

    ''' <summary>
    ''' アプリケーション設定クラス
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class Config


        ''' <summary>シングルトン</summary>
        Private Shared conf As Config = Nothing


        ''' <summary>設定静的取得メソッド</summary>
        Public Shared Function GetInstance(ByVal path As String) As Config
            ' Loads only on the first call. Later calls return the cached instance and ignore
            ' their path argument, so the process works with one settings file.
            If IsNothing(conf) Then
                'インスタンス生成
                conf = DirectCast(Framework.Utilities.XmlSerializeUtility.Load(path, GetType(Config)), Config)
                ' The path is recorded after loading so that SaveToFile writes back to the same
                ' file the settings came from.
                conf.filePath = path
            End If
            Return conf
        End Function

        ''' <summary>インスタンスをファイルに書き込む</summary>
        Public Sub SaveToFile()
            ' Saves the shared instance, the one GetInstance returned, to the path recorded at
            ' load.
            Framework.Utilities.XmlSerializeUtility.Save(Me.filePath, conf)
        End Sub

        ''' <summary>ファイルパス</summary>
        Private filePath As String = ""

        ''' <summary>SNMPに使用するコピミュニティ名</summary>
        Private commName As String = ""

        ''' <summary> オープンAPIで使用するタイムアウト時間</summary>
        Private time As Integer = 0

        ''' <summary>検索範囲一覧</summary>
        Private range As New IpAddressRangeList

        ''' <summary>エラーログ出力時にコールバックを呼び出すかを指定する</summary>
        Public IsWriteErrorLog As Boolean = True

        ''' <summary>SNMPに使用するコピミュニティ名</summary>
        Public Property SnmpCommunityName() As String
            Get
                Return commName
            End Get
            Set(ByVal value As String)
                commName = value
            End Set
        End Property

        ''' <summary> オープンAPIで使用するタイムアウト時間</summary>
        Public Property OpenApiDefaultTimeOut() As Integer
            Get
                Return time
            End Get
            Set(ByVal value As Integer)
                time = value
            End Set
        End Property

        ''' <summary>検索範囲一覧</summary>
        Public ReadOnly Property SearchRangeList() As IpAddressRangeList
            Get
                ' There is no setter, so callers add or remove ranges on this returned list
                ' itself. Those changes stay in this instance until SaveToFile is called.
                Return range
            End Get
        End Property

    End Class

End Namespace
