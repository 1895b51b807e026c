' Base settings panel that holds a FaxSetupInformation for scan options, lets derived panels write
' their edits into it whenever it is read, and fills combo boxes with the device's value list for
' a scan item.
Imports DRADEVIO.Framework.Devices.Mosel.PanelShared

Namespace View.ApplicationSetting.ScanSetting

    Partial Public Class ScanItemPanelBase
        Inherits SettingPanelBase

        Public Sub New()
            InitializeComponent()
        End Sub

#Region " Set・Get プロパティ "
        Protected myScan As FaxSetupInformation
        Public Property ScanSettingData() As FaxSetupInformation
            Get
                ' The overridable hook lets a derived panel copy its control values into myScan
                ' before the object is returned.
                setEditScanData(myScan)
                Return myScan
            End Get
            Set(ByVal value As FaxSetupInformation)
                myScan = value
            End Set
        End Property

        Protected Overridable Sub setEditScanData(ByVal scan As FaxSetupInformation)
        End Sub

        ''' <summary>
        ''' 本体の読取り項目（key）の値の一覧をコンボボックスに表示する
        ''' </summary>
        Protected Sub setScanItemList(ByVal combo As ComboBox, ByVal key As String)
            ' Clearing first stops repeated calls from appending duplicate entries.
            combo.Items.Clear()
            For Each value As ValueListItem In DRADEVIO.SetupTool.Device.DeviceSetting.creatInstance(myResMan).getScanItem(key)
                combo.Items.Add(value.Text)
            Next
        End Sub

#End Region

    End Class
End Namespace
