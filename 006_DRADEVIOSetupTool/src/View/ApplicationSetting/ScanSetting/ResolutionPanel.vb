Namespace View.ApplicationSetting.ScanSetting

    Partial Public Class ResolutionPanel
        Inherits ScanItemPanelBase

        Public Sub New()
            InitializeComponent()
            ' Attached in the constructor, so each instance subscribes once.
            AddHandler Load, AddressOf ResolutionPanel_Load
        End Sub

        ''' <summary>
        ''' 解像度（ノーマル、ファイン）を表示する
        ''' </summary>
        Private Sub ResolutionPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Fills the combo from the "Resolution" item list before choosing an index, because
            ' the mapping below takes index 1 as Fine and index 0 as Normal.
            setScanItemList(cmbValue_No, "Resolution")
            chkVisible_Acs.Checked = myScan.ResolutionEnabled
            ' Any resolution other than Fine selects index 0.
            If myScan.Resolution = DRADEVIO.Framework.Devices.ScanSetting.FaxSetupResolutionTypes.Fine Then
                cmbValue_No.SelectedIndex = 1
            Else
                cmbValue_No.SelectedIndex = 0
            End If
        End Sub

        ''' <summary>
        ''' 選択した解像度を確定する
        ''' </summary>
        Protected Overrides Sub setEditScanData(ByVal scan As DRADEVIO.Framework.Devices.Mosel.PanelShared.FaxSetupInformation)
            ' The checkbox state is copied to ResolutionEnabled whatever resolution is chosen.
            scan.ResolutionEnabled = chkVisible_Acs.Checked
            ' Reverses the Load mapping: index 1 writes Fine, while index 0, or -1 when nothing is
            ' selected, writes Normal.
            If cmbValue_No.SelectedIndex = 1 Then
                scan.Resolution = DRADEVIO.Framework.Devices.ScanSetting.FaxSetupResolutionTypes.Fine
            Else
                scan.Resolution = DRADEVIO.Framework.Devices.ScanSetting.FaxSetupResolutionTypes.Normal
            End If
        End Sub

    End Class
End Namespace
