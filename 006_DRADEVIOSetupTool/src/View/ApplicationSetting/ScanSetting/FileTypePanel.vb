Namespace View.ApplicationSetting.ScanSetting
''' <summary>
''' ファイル形式パネルクラス
''' </summary>
Public Class FileTypePanel

    Public Sub New()
        InitializeComponent()
        ' Attached here, not by Handles; adding Handles too would run it twice.
        AddHandler Me.Load, AddressOf FileTypePanel_Load
    End Sub

    ''' <summary>
    ''' ファイル形式（TIFF、PDF）を表示する
    ''' </summary>
    Private Sub FileTypePanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The list is filled before SelectedIndex is set, because a ComboBox rejects index 1
        ' unless it holds at least two entries.
        setScanItemList(cmbValue_No, "File Type")
        chkVisible_Acs.Checked = myScan.FileFormatEnabled
        ' Index 1 stands for PDF and index 0 for every other format; setEditScanData reads the
        ' same mapping back.
        If myScan.FileFormat = DRADEVIO.Framework.Devices.ScanSetting.FileFormatTypes.PdfFormat Then
            cmbValue_No.SelectedIndex = 1
        Else
            cmbValue_No.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' 選択したファイル形式を確定する
    ''' </summary>
    Protected Overrides Sub setEditScanData(ByVal scan As DRADEVIO.Framework.Devices.Mosel.PanelShared.FaxSetupInformation)
        scan.FileFormatEnabled = chkVisible_Acs.Checked
        ' Any index other than 1, including -1 when nothing is selected, is saved as TIFF.
        If cmbValue_No.SelectedIndex = 1 Then
            scan.FileFormat = DRADEVIO.Framework.Devices.ScanSetting.FileFormatTypes.PdfFormat
        Else
            scan.FileFormat = DRADEVIO.Framework.Devices.ScanSetting.FileFormatTypes.TiffFormat
        End If
    End Sub

End Class
End Namespace
