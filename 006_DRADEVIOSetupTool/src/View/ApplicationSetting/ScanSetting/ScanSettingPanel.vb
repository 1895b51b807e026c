Imports DRADEVIO.Framework.Components
Imports DRADEVIO.Framework.Devices.Mosel.PanelShared
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool.Device.Applications

Namespace View.ApplicationSetting.ScanSetting

    Partial Public Class ScanSettingPanel
        Inherits ScanItemPanelBase

        ' シンプルなリストソーターのインスタンスを作成
        Private sorter As ListViewItemComparer

        Private Const STRING_ENABLE_ITEM As String = "DRADEVIO.SetupTool.View.ApplicationSetting.ScanSetting.ScanSettingPanel.Listitem.Enable"
        Private Const STRING_DISABLE_ITEM As String = "DRADEVIO.SetupTool.View.ApplicationSetting.ScanSetting.ScanSettingPanel.Listitem.Disable"

        Private scanData As FaxSetupInformation
        Private contrl As ScanItemPanelBase

        Public Sub New()
            InitializeComponent()
            ' Handlers are attached here with AddHandler, not with a Handles clause, so deleting
            ' these lines leaves them unwired.
            AddHandler Load, AddressOf ScanSettingPanel_Load
            AddHandler lvwItemList_No.SelectedIndexChanged, AddressOf lvwItemList_No_SelectedIndexChanged
        End Sub

        ''' <summary>
        ''' Maps a scan item to its editor panel. Only Resolution and FileType have one; any other
        ''' ScanItemType returns Nothing, so callers must check the result.
        ''' </summary>
        Private Function getScanItemPanel(ByVal scanInfo As ScanItemInformation) As ScanItemPanelBase
            Dim ret As ScanItemPanelBase = Nothing
            Select Case scanInfo.ScanItemType
                Case ScanSettingType.Resolution
                    ret = New ResolutionPanel()
                Case ScanSettingType.FileType
                    ret = New FileTypePanel()
            End Select
            Return ret
        End Function

    End Class
End Namespace
