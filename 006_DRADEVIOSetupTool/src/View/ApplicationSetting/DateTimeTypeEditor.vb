Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications

Namespace View.ApplicationSetting
Partial Public Class DateTimeTypeEditor
    Inherits SettingPanelBase

    ''' <summary>
    ''' Child screen taken from the edited app's first panel screen in Load; setEditAppData reads
    ''' its item from here, so Load must run before any save.
    ''' </summary>
    Private scrn As SetupChildScreen
    Private typeItem As DateTimeTypeItem
    ''' <summary>
    ''' Position of the edited item in scrn.Items, worked out from the node type in Load.
    ''' </summary>
    Private index As Integer = 0

    Public Sub New()
        InitializeComponent()
        ' Handlers are attached only after InitializeComponent, because the checkbox and timer are
        ' created there.
        AddHandler Me.Load, AddressOf DateTimeTypeEditor_Load
        AddHandler chkEnable_Acs.CheckedChanged, AddressOf chkEnable_Acs_CheckedChanged
        AddHandler timerFocus.Tick, AddressOf timerFocus_Tick
    End Sub

    ''' <summary>
    ''' アイテムの内容を表示する
    ''' </summary>
    Private Sub DateTimeTypeEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As SetupItem = getEditItem()
        scrn = CType(myAppPck.EditAppData.PanelFirstScreen, SetupChildScreen)
        index = setItemIndex(myNodeInfo.NodeType)
        ' setEditAppData writes the radio choice back into this same object.
        typeItem = CType(item.Value, DateTimeTypeItem)

        myOwner.InitStringTypeTextBox(lblButtonName_Acs, txtButtonName_No, lblMaxStr, getStringValidation(txtButtonName_No))
        myOwner.InitStringTypeTextBox(lblMessage_Acs, txtMessage_No, Nothing, getStringValidation(txtMessage_No))

        showItemCommon(item, chkEnable_Acs, txtItemName_No, txtButtonName_No, cmbButtonKind_No, txtMessage_No)
        '日時の形式（デバイスが扱う形式）
        cmbType_No.Items.Clear()
        For Each value As ValueListItem In DRADEVIO.SetupTool.Device.DeviceSetting.creatInstance(myResMan).getDateTimeValue()
            cmbType_No.Items.Add(value.Text)
        Next
        cmbType_No.SelectedIndex = 0
        ' Both radio buttons come from one flag, so exactly one of them starts checked.
        rdoDevice_Acs.Checked = typeItem.DefaultDisplayDeviceTime
        rdoNone_Acs.Checked = Not typeItem.DefaultDisplayDeviceTime
        grpItem.Enabled = chkEnable_Acs.Checked
        ' Focus is deferred to the timer so that it lands on the checkbox after loading ends.
        timerFocus.Enabled = True
    End Sub

    Private Sub chkEnable_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        grpItem.Enabled = chkEnable_Acs.Checked
    End Sub

    Private Sub timerFocus_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The timer is stopped first, so focus is moved only once.
        timerFocus.Enabled = False
        chkEnable_Acs.Focus()
    End Sub

    ''' <summary>
    ''' 入力内容をアイテムへ確定する
    ''' </summary>
    Public Overrides Sub setEditAppData()
        Dim item As SetupItem = scrn.Items(index)
        Dim hasError As Boolean = setItemCommon(item, chkEnable_Acs, txtButtonName_No, cmbButtonKind_No, txtMessage_No)
        ' Only the device-time button is stored; "none" is simply this flag being False.
        typeItem.DefaultDisplayDeviceTime = rdoDevice_Acs.Checked
        ' The error result from the common fields decides the item's data status.
        setItemDataStatus(item, hasError)
    End Sub
End Class
End Namespace
