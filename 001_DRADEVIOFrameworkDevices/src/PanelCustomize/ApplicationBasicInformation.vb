' Base for an application entry on the device panel: ID, name, function group, display index,
' dynamic and blank flags, initial and current indexes, and six initial blank flags. Equals
' compares the common fields one by one and returns False at the first mismatch. It then uses the
' initial blank flags to decide whether the current index must match the initial one. Last, it
' calls equalImple for fields a subclass adds. InitIndex and NowIndex are XmlIgnore, so they live
' only at run time.
Imports system.Xml.Serialization

Namespace PanelCustomize

''' <summary>
''' パネルに表示されるアプリケーション情報の基底クラス
''' </summary>
Public MustInherit Class ApplicationBasicInformation

#Region "メンバー変数"

    ''' <summary>
    ''' The strings start empty rather than Nothing, because Equals calls ApplicationId.Equals and
    ''' Name.Equals on them.
    ''' </summary>
    Private appName As String = ""
    Private appId As String = ""
    Private blank As Boolean = False
    Private appDynamic As Boolean = False
    Private idxDynamic As Boolean = False
    Private idx As Integer = 0

    ''' <summary>
    ''' Both start at 0. Because they are XmlIgnore, XML serialization neither writes nor reads
    ''' them, so a deserialized entry has 0 for both.
    ''' </summary>
    Private initIdx As Integer = 0
    Private nowIdx As Integer = 0
    ''' <summary>
    ''' A new entry belongs to BlankGroup until FunctionGroup is set.
    ''' </summary>
    Private panel As PanelApplicationShared.PanelFunctionGroup = PanelApplicationShared.PanelFunctionGroup.BlankGroup
    ''' <summary>
    ''' Protected so subclasses can set the entry's data state. It starts as NoUpdateData.
    ''' </summary>
    Protected state As Framework.Devices.ApplicationData.DataStatusTypes = Framework.Devices.ApplicationData.DataStatusTypes.NoUpdateData

    ''' <summary>
    ''' Six flags, indexes 0 to 5, all False at first. IsInitBlank reads and writes them, and any
    ''' other index throws IndexOutOfRangeException.
    ''' </summary>
    Private initBlank() As Boolean = New Boolean(5) {}

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' アプリケーション Id を取得/設定します。
    ''' </summary>
    Public Property ApplicationId() As String
        Get
            Return appId
        End Get
        Set(ByVal value As String)
            appId = value
        End Set
    End Property

    ''' <summary>
    ''' 同一のアプリケーション情報かを判別します。
    ''' </summary>
    ''' <param name="app">判定対象のアプリケーション</param>
    ''' <returns>
    ''' True：同一のアプリケーション
    ''' False：異なるアプリケーション
    ''' </returns>
    Public Function Equals(ByVal app As ApplicationBasicInformation) As Boolean
        ' app must not be Nothing. Fields are compared in the order below.
        With app
            If Not .ApplicationId.Equals(ApplicationId) Then
                Return False
            End If
            If Not .FunctionGroup.Equals(FunctionGroup) Then
                Return False
            End If
            If Not .Index.Equals(Index) Then
                Return False
            End If
            If Not .IsAddressDynamic.Equals(IsAddressDynamic) Then
                Return False
            End If
            If Not .IsApplicationDynamic.Equals(IsApplicationDynamic) Then
                Return False
            End If
            If Not .IsBlank.Equals(IsBlank) Then
                Return False
            End If
            If Not .Name.Equals(Name) Then
                Return False
            End If
            If Not .InitIndex.Equals(InitIndex) Then
                Return False
            End If
            ' And does not short-circuit, so IsInitBlank(.NowIndex) is always read and
            ' app.NowIndex must be 0 to 5. Example: if app is blank, its NowIndex is 3 and slot 3
            ' here is True, the index check is skipped. Otherwise, app.NowIndex 4 against
            ' InitIndex 2 returns False.
            If Not (.IsBlank And Me.IsInitBlank(.NowIndex)) Then
                If Not .NowIndex.Equals(InitIndex) Then
                    Return False
                End If
            End If

        End With
        ' Runs only after every common field has matched, so an override compares only its own
        ' fields.
        If Not equalImple(app) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' アプリケーションの相違点がファンクション固有であれば
    ''' 呼ばれるメソッド
    ''' </summary>
    ''' <param name="app">判定対象のアプリケーション</param>
    ''' <returns>
    ''' True：同一のアプリケーション
    ''' False：異なるアプリケーション
    ''' </returns>
    ''' <remarks>
    ''' Equals の処理で実装できる場合はオーバーライドする必要はありません。
    ''' </remarks>
    Protected Overridable Function equalImple(ByVal app As ApplicationBasicInformation) As Boolean
        ' The base version adds no condition, so equality rests on the common fields alone.
        Return True
    End Function

    ''' <summary>
    ''' アプリケーションの含まれるファンクショングループ(Faxグループ・Scanグループ)を取得/設定します。
    ''' </summary>
    Public Property FunctionGroup() As Framework.Devices.PanelApplicationShared.PanelFunctionGroup
        Get
            Return panel
        End Get
        Set(ByVal value As Framework.Devices.PanelApplicationShared.PanelFunctionGroup)
            panel = value
        End Set
    End Property

    ''' <summary>
    ''' アプリケーションの表示インデックスを取得/設定します。
    ''' </summary>
    Public Property Index() As Integer
        Get
            Return idx
        End Get
        Set(ByVal value As Integer)
            idx = value
        End Set
    End Property

    ''' <summary>
    ''' アプリケーション初期時の表示インデックスを取得/設定します。
    ''' </summary>
    <XmlIgnore()> _
    Public Property InitIndex() As Integer
        Get
            Return initIdx
        End Get
        Set(ByVal value As Integer)
            initIdx = value
        End Set
    End Property

    ''' <summary>
    ''' アプリケーションの表示位置が動的かを表すフラグを取得/設定します。
    ''' </summary>
    Public Property IsAddressDynamic() As Boolean
        Get
            Return idxDynamic
        End Get
        Set(ByVal value As Boolean)
            idxDynamic = value
        End Set
    End Property

    ''' <summary>
    ''' アプリケーション自体が動的かを表すフラグを取得/設定します。
    ''' </summary>
    Public Property IsApplicationDynamic() As Boolean
        Get
            Return appDynamic
        End Get
        Set(ByVal value As Boolean)
            appDynamic = value
        End Set
    End Property

    ''' <summary>
    ''' アプリケーションが空白かを表すフラグを取得/設定します。
    ''' </summary>
    Public Property IsBlank() As Boolean
        Get
            Return blank
        End Get
        Set(ByVal value As Boolean)
            blank = value
        End Set
    End Property

    ''' <summary>
    ''' パネルに表示されるアプリケーション名を取得/設定します。
    ''' </summary>
    Public Property Name() As String
        Get
            Return appName
        End Get
        Set(ByVal value As String)
            appName = value
        End Set
    End Property

    ''' <summary>
    ''' 現在のアプリケーションインデックスを取得/設定します。
    ''' </summary>
    <XmlIgnore()> _
    Public Property NowIndex() As Integer
        Get
            ' Equals compares the argument's NowIndex with the receiver's InitIndex, so
            ' a.Equals(b) and b.Equals(a) can give different results.
            Return nowIdx
        End Get
        Set(ByVal value As Integer)
            nowIdx = value
        End Set
    End Property

    ''' <summary>
    ''' 修正前 空白フラグ
    ''' </summary>
    ''' <param name="idx">取得/設定する空白フラグのインデックス</param>
    Default Public Property IsInitBlank(ByVal idx As Integer) As Boolean
        Get
            ' A default property, so app(i) reads slot i of the initial blank flags.
            Return initBlank(idx)
        End Get
        Set(ByVal value As Boolean)
            initBlank(idx) = value
        End Set
    End Property

#End Region

End Class
End Namespace
