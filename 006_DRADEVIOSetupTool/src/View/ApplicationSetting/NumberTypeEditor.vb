Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Namespace View.ApplicationSetting
''' <summary>
''' Base class and child controls are declared in the designer partial file.
''' </summary>
Public Class NumberTypeEditor

    ''' <summary>数値入力タイプの項目情報</summary>
    Private typeItem As NumberTypeItem

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf NumberTypeEditor_Load
        AddHandler chkEnable_Acs.CheckedChanged, AddressOf chkEnable_Acs_CheckedChanged
    End Sub

    ''' <summary>
    ''' アイテムの内容を表示する（txtFunction_No：アイテム名、txtItemName_No：ボタン名）
    ''' </summary>
    Private Sub NumberTypeEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The edit item's Value must be a NumberTypeItem or CType throws here; the cast result is
        ' kept in typeItem so setEditAppData can write the default back to the same object.
        Dim item As SetupItem = getEditItem()
        typeItem = CType(item.Value, NumberTypeItem)
        myOwner.InitStringTypeTextBox(lblName_Acs, txtItemName_No, lbltemName_No, getStringValidation(txtItemName_No))
        myOwner.InitStringTypeTextBox(lblMessage_Acs, txtMessage_No, Nothing, getStringValidation(txtMessage_No))
        myOwner.InitNumberTypeTextBox(lblValue_Acs, txtValue_No, Nothing, getNumberValidation(txtValue_No))
        showItemCommon(item, chkEnable_Acs, txtFunction_No, txtItemName_No, cmbButtonKind_No, txtMessage_No)
        txtValue_No.Text = typeItem.DefaultValue.ToString()
        ' The editor group is enabled only while the enable box is checked;
        ' chkEnable_Acs_CheckedChanged repeats this rule so later toggles keep the group in step.
        grpEditor_No.Enabled = chkEnable_Acs.Checked
    End Sub

    Private Sub chkEnable_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        grpEditor_No.Enabled = chkEnable_Acs.Checked
    End Sub

    ''' <summary>
    ''' 入力内容をアイテムへ確定する
    ''' </summary>
    Public Overrides Sub setEditAppData()
        Dim item As SetupItem = getEditItem()
        ' The result of the shared field check seeds hasError. The number check runs only for an
        ' enabled item whose common fields passed, so a disabled item's number text is not
        ' validated.
        Dim hasError As Boolean = setItemCommon(item, chkEnable_Acs, txtItemName_No, cmbButtonKind_No, txtMessage_No)
        If item.Enabled AndAlso Not hasError Then
            hasError = myOwner.HasNumberTypeError(txtValue_No, getNumberValidation(txtValue_No), True)
        End If
        Dim value As Integer
        ' TryParse still guards the write, because the number check may have been skipped:
        ' unvalidated text such as "abc" leaves DefaultValue unchanged, while "12" stores 12.
        If Not hasError AndAlso Integer.TryParse(txtValue_No.Text, value) Then
            typeItem.DefaultValue = value
        End If
        ' The error status is recorded for the item even when DefaultValue was not updated.
        setItemDataStatus(item, hasError)
    End Sub

End Class
End Namespace
