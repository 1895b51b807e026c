Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Namespace View.ApplicationSetting
''' <summary>
''' 文字列入力タイプのUI部品
''' </summary>
''' <remarks></remarks>
Public Class StringTypeEditor
    Inherits SettingPanelBase

    ''' <summary>機能情報</summary>
    Private scrn As SetupChildScreen

    ''' <summary>文字列入力タイプの項目情報</summary>
    Private typeItem As StringTypeItem

    ''' <summary>フォーカスSEQテーブルのインデックス</summary>
    Private index As Integer = 0

#Region "初期処理"
    '----------------------------------------------------------------------
    'DESCRIPTION:    コンストラクタ
    '----------------------------------------------------------------------
    Public Sub New()
        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
#End Region

End Class
End Namespace
