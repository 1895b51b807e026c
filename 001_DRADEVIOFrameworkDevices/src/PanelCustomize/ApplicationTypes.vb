Namespace PanelCustomize
''' <summary>
''' インテハンの設定可能種別
''' </summary>
Public Enum ApplicationTypes
    ''' <summary>
    ''' すべてのアプリケーション
    ''' </summary>
    AllApplication
    ''' <summary>
    ''' 固定アプリケーション種別のものすべて
    ''' </summary>
    StaticApplication
    ''' <summary>
    ''' 動的アプリケーション種別のものすべて
    ''' </summary>
    DynamicApplication
End Enum
End Namespace
