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
        ' All three handlers are attached here in code, so the load setup, the enable-checkbox
        ' sync and the one-time focus run only through these subscriptions.
        AddHandler Me.Load, AddressOf StringTypeEditor_Load
        AddHandler chkEnable_Acs.CheckedChanged, AddressOf chkEnable_Acs_CheckedChanged
        AddHandler timerFocus.Tick, AddressOf timerFocus_Tick
    End Sub

    '----------------------------------------------------------------------
    'DESCRIPTION:    アイテムの内容を表示する
    '----------------------------------------------------------------------
    Private Sub StringTypeEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As SetupItem = getEditItem()
        scrn = CType(myAppPck.EditAppData.PanelFirstScreen, SetupChildScreen)
        index = setItemIndex(myNodeInfo.NodeType)
        ' The cast expects the edited item's Value to be a StringTypeItem; any other type throws
        ' InvalidCastException.
        typeItem = CType(item.Value, StringTypeItem)

        ' Only the button-name box gets a maximum-length label (lblMaxStr); the message and value
        ' boxes pass Nothing.
        myOwner.InitStringTypeTextBox(lblButtonName_Acs, txtButtonName_No, lblMaxStr, getStringValidation(txtButtonName_No))
        myOwner.InitStringTypeTextBox(lblMessage_Acs, txtMessage_No, Nothing, getStringValidation(txtMessage_No))
        myOwner.InitStringTypeTextBox(lblValue_Acs, txtValue_No, Nothing, getValueValidation())

        showItemCommon(item, chkEnable_Acs, txtItemName_No, txtButtonName_No, cmbButtonKind_No, txtMessage_No)
        txtValue_No.Text = typeItem.DefaultValue
        ' Any display type other than DefaultFormat shows as a ticked checkbox, so which
        ' non-default format is stored is not visible here; setEditAppData keeps it.
        chkPasswordType_Acs.Checked = (typeItem.DisplayType <> DisplayFormatTypes.DefaultFormat)
        ' The radio pair is derived from one value: DependDevice selects the device radio, and
        ' every other keyboard type selects the ASCII radio.
        rdoDevice_Acs.Checked = (typeItem.KeyboardType = DRADEVIO.Framework.Devices.Panel.PanelKeyboardTypes.DependDevice)
        rdoAscii_Acs.Checked = Not rdoDevice_Acs.Checked
        ' This sets the starting state; chkEnable_Acs_CheckedChanged keeps the group in step
        ' afterwards.
        grpItem.Enabled = chkEnable_Acs.Checked
        timerFocus.Enabled = True
    End Sub

    Private Sub chkEnable_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        grpItem.Enabled = chkEnable_Acs.Checked
    End Sub

    Private Sub timerFocus_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The timer switches itself off on its first tick, so focus moves to the checkbox only
        ' once, after loading has finished.
        timerFocus.Enabled = False
        chkEnable_Acs.Focus()
    End Sub

    '----------------------------------------------------------------------
    'DESCRIPTION:    設定値の入力規則（アイテムごと：txtValue_No.<タグ名>）
    '----------------------------------------------------------------------
    Private Function getValueValidation() As Validation.StringTypeValidation
        ' The rule key is the class path, the value box name and the item's tag name joined by
        ' dots, so each tag can have its own value rule.
        Return SetupToolShared.DefineList.GetStringTypeValidation(getClassFullPath() & "." & txtValue_No.Name & "." & scrn.Items(index).TagName)
    End Function

    '----------------------------------------------------------------------
    'DESCRIPTION:    入力内容をアイテムへ確定する
    '----------------------------------------------------------------------
    Public Overrides Sub setEditAppData()
        Dim item As SetupItem = scrn.Items(index)
        Dim hasError As Boolean = setItemCommon(item, chkEnable_Acs, txtButtonName_No, cmbButtonKind_No, txtMessage_No)
        typeItem.DefaultValue = txtValue_No.Text
        '入力値の表示方法（既定以外の表示形式）
        If Not chkPasswordType_Acs.Checked Then
            ' When unticked, the type goes back to DefaultFormat. When ticked, an existing
            ' non-default format is kept and only DefaultFormat becomes MixCharacterOnly.
            typeItem.DisplayType = DisplayFormatTypes.DefaultFormat
        ElseIf typeItem.DisplayType = DisplayFormatTypes.DefaultFormat Then
            typeItem.DisplayType = DisplayFormatTypes.MixCharacterOnly
        End If
        If rdoDevice_Acs.Checked Then
            typeItem.KeyboardType = DRADEVIO.Framework.Devices.Panel.PanelKeyboardTypes.DependDevice
        ElseIf typeItem.KeyboardType = DRADEVIO.Framework.Devices.Panel.PanelKeyboardTypes.DependDevice Then
            typeItem.KeyboardType = DRADEVIO.Framework.Devices.Panel.PanelKeyboardTypes.AsciiKeyboard
        End If
        ' The value is validated only when the common fields passed and the item is enabled, so a
        ' disabled item's value is never checked.
        If Not hasError AndAlso item.Enabled Then
            hasError = myOwner.HasStringTypeError(txtValue_No, getValueValidation(), True)
        End If
        ' Both the common-field result and the value result end up in this one status for the
        ' item.
        setItemDataStatus(item, hasError)
    End Sub
#End Region

End Class
End Namespace
