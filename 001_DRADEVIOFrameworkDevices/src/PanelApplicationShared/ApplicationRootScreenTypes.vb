Namespace PanelApplicationShared
''' <summary>
''' パネルがアプリケーションをコールドスタートおよび電源 ON した後に表示する画面の内容を定義する定数
''' </summary>
Public Enum ApplicationRootScreenTypes
    ''' <summary>
    ''' 通常操作画面であり、宛先入力インテーションバーをテンキークリックで表示している状態の画面
    ''' </summary>
    DeviceAddress = 0
    ''' <summary>
    ''' アプリケーション固有の宛先リスト画面で、グルーピング適用(グループは複数選択可)
    ''' </summary>
    ApplicationAddressNoGrouping

    ''' <summary>
    ''' アプリケーション固有の宛先リスト画面でグルーピング適用(グループは単一選択)
    ''' </summary>
    ApplicationAddress
End Enum

End Namespace
