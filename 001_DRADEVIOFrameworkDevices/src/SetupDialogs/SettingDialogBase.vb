' Base for a panel link application's setup dialog. Callers set Title, Language and DialogType,
' then call ShowDialog. ShowDialog passes control to the subclass's showDlg and returns its OK or
' Cancel result. The base class only stores the three settings, and the subclass decides how they
' are used.
Namespace SetupDialogs
''' <summary>
''' パネルリンクアプリケーションの標準設定画面の基底クラス
''' </summary>
Public MustInherit Class SettingDialogBase

#Region "メンバー変数"

    ''' <summary>
    ''' Defaults are an empty title and English, with no dialog type until DialogType is set.
    ''' </summary>
    Private ttl As String = ""
    Private lang As SupportedLanguages = SupportedLanguages.English
    Private dialog As SettingDialogTypes = SettingDialogTypes.DialogTypeNone
#End Region

#Region "メソッド"
    ''' <summary>
    ''' 初期設定ダイアログを表示します。
    ''' </summary>
    ''' <returns>ダイアログのリターン内容</returns>
    Public Function ShowDialog() As DialogResult
        ' The public entry point. showDlg is protected, so callers always come through here.
        Return showDlg()
    End Function

    ''' <summary>
    ''' 初期設定ダイアログを表示します。
    ''' </summary>
    ''' <returns>ダイアログのリターン内容</returns>
    ''' <remarks>当メソッドをオーバーライドする必要があります。</remarks>
    Protected MustOverride Function showDlg() As DialogResult

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' 表示する設定画面の種類を表す定数を取得/設定します。
    ''' </summary>
    Public Property DialogType() As SettingDialogTypes
        Get
            Return dialog
        End Get
        Set(ByVal value As SettingDialogTypes)
            dialog = value
        End Set
    End Property

    ''' <summary>
    ''' 設定ダイアログに設定するで表示する言語を取得/設定します。
    ''' </summary>
    Public Property Language() As SupportedLanguages
        Get
            Return lang
        End Get
        Set(ByVal value As SupportedLanguages)
            lang = value
        End Set
    End Property

    ''' <summary>
    ''' 設定ダイアログのタイトルを取得/設定します。
    ''' </summary>
    Public Property Title() As String
        Get
            Return ttl
        End Get
        Set(ByVal value As String)
            ttl = value
        End Set
    End Property

#End Region

End Class
End Namespace
