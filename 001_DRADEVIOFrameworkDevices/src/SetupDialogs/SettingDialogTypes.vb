Namespace SetupDialogs
''' <summary>
''' 初期設定ダイアログを表す定数
''' </summary>
Public Enum SettingDialogTypes

    ''' <summary>
    ''' ダイアログなし。またはダイアログなしを設定可能
    ''' </summary>
    DialogTypeNone

    ''' <summary>
    ''' パネルリンクアプリケーション標準初期設定画面
    ''' </summary>
    PanelLinkApplicationSettingDialog
End Enum
End Namespace
