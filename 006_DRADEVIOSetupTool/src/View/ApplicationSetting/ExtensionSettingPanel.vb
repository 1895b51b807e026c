Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool.Utils
Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.SetupTool.Device.Utils

Namespace View.ApplicationSetting
    Partial Public Class ExtensionSettingPanel
        Inherits SettingPanelBase

        Private Const ENABLE_ITEM_STRING As String = "DRADEVIO.SetupTool.View.ApplicationSetting.ExtensionItemPanel.EnableItem"
        Private Const DISABLE_ITEM_STRING As String = "DRADEVIO.SetupTool.View.ApplicationSetting.ExtensionItemPanel.DisableItem"

        Private before As Integer = -1
        Private control As SettingPanelBase

        Private scrn As SetupChildScreen
        Private sorter As ListViewItemComparer

        ''' <summary>
        ''' InitializeComponent must run first, because the handlers below reference lvwItemList_No,
        ''' which is Nothing until then.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            AddHandler Load, AddressOf ExtensionSettingPanel_Load
            AddHandler lvwItemList_No.DoubleClick, AddressOf lvwItemList_No_DoubleClick
        End Sub

        ''' <summary>
        ''' Only DateFirst yields text, the first entry of the device's date-time list; every other
        ''' value returns an empty string.
        ''' </summary>
        Private Function getDateTimeTypeValueString(ByVal value As DateTimeDisplayFormatTypes) As String
            Dim lis As ArrayList
            Dim device As DeviceSetting = DeviceSetting.creatInstance(myResMan)
            lis = device.getDateTimeValue()
            Select Case (value)
                Case DateTimeDisplayFormatTypes.DateFirst
                    ' Throws if the list is empty or its first entry is not a ValueListItem.
                    Return (CType(lis(0), ValueListItem)).Text
                Case DateTimeDisplayFormatTypes.DateTime
                    Return ""
                Case DateTimeDisplayFormatTypes.TimeDate
                    Return ""
                Case Else
                    Return ""
            End Select
        End Function
    End Class
End Namespace
