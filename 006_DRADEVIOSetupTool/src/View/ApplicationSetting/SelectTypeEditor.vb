Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports System.Resources
Imports DRADEVIO.Framework.Devices.Mosel
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool.Model.ApplicationSetting


Namespace View.ApplicationSetting
Partial Public Class SelectTypeEditor
    Inherits SettingPanelBase

#Region "宣言"
    ''' <summary>
    ''' Screen that holds the edited item; it comes from PanelFirstScreen in Load and is indexed by
    ''' index in setEditAppData.
    ''' </summary>
    Private scrn As SetupChildScreen
    Private typeItem As SelectTypeItem
    ''' <summary>
    ''' Declared but not assigned or used in the code shown here.
    ''' </summary>
    Private sorter As ListViewItemComparer

    ''' <summary>
    ''' Row of the default choice, kept in sync with typeItem.DefaultIndex: read in Load, changed by
    ''' the Default button, and written back in setEditAppData.
    ''' </summary>
    Private defIndex As Integer = 0
    ''' <summary>
    ''' Position of the edited item within scrn.Items; getAvailableChoiceCount also reads it instead
    ''' of taking it as an argument.
    ''' </summary>
    Private index As Integer = 0
    ''' <summary>
    ''' Resource key whose string is shown in the third column of the default row.
    ''' </summary>
    Private Const DEFAULT_ITEM_STRING As String = _
        "DRADEVIO.SetupTool.View.ApplicationSetting.SelectTypeEditor.DefaultItem"
#End Region

    Public Sub New()
        InitializeComponent()
        ' Handlers are attached after InitializeComponent because the controls are created there.
        AddHandler Me.Load, AddressOf SelectTypeEditor_Load
        AddHandler chkEnable_Acs.CheckedChanged, AddressOf chkEnable_Acs_CheckedChanged
        AddHandler btnDefault_Acs.Click, AddressOf btnDefault_Click
        AddHandler timerFocus.Tick, AddressOf timerFocus_Tick
    End Sub

#Region "イベント処理"

    ''' <summary>
    ''' アイテムと選択肢の一覧を表示する
    ''' </summary>
    Private Sub SelectTypeEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As SetupItem = getEditItem()
        scrn = CType(myAppPck.EditAppData.PanelFirstScreen, SetupChildScreen)
        ' index must be set before setEditAppData or getAvailableChoiceCount runs, because both
        ' read scrn.Items(index).
        index = setItemIndex(myNodeInfo.NodeType)
        typeItem = CType(item.Value, SelectTypeItem)
        defIndex = typeItem.DefaultIndex

        ' Only the button-name box gets a max-length label; the message box passes Nothing.
        myOwner.InitStringTypeTextBox(lblButtonName_Acs, txtButtonName_No, lblMaxStr, getStringValidation(txtButtonName_No))
        myOwner.InitStringTypeTextBox(lblMessage_Acs, txtMessage_No, Nothing, getStringValidation(txtMessage_No))
        myOwner.SetPanelColumnResource(lvwItemList_No, getClassFullPath())

        showItemCommon(item, chkEnable_Acs, txtItemName_No, txtButtonName_No, cmbButtonKind_No, txtMessage_No)
        lvwItemList_No.Items.Clear()
        ' Each row has three columns: 0 is an empty text column that carries the checkbox for
        ' Available, 1 is the choice name, and 2 is left blank for the default mark. Rows follow
        ' the Choices order, so row i is choice i.
        For i As Integer = 0 To typeItem.Choices.Count - 1
            Dim lvi As New ListViewItem("")
            lvi.Checked = typeItem.Choices(i).Available
            lvi.SubItems.Add(typeItem.Choices(i).Name)
            lvi.SubItems.Add("")
            lvwItemList_No.Items.Add(lvi)
        Next
        ' Runs after all rows exist, because setDefaultMark writes SubItems(2) of every row.
        setDefaultMark()
        grpItem.Enabled = chkEnable_Acs.Checked
        ' The Default button's enabled state is recomputed whenever the application goes idle, not
        ' in response to list events.
        AddHandler Application.Idle, AddressOf Me.myIdle
        ' Focus is set on the first tick after Load rather than inside Load.
        timerFocus.Enabled = True
    End Sub

    Private Sub chkEnable_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        grpItem.Enabled = chkEnable_Acs.Checked
    End Sub

    ''' <summary>
    ''' 選択している選択肢をデフォルトにする
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If lvwItemList_No.SelectedIndices.Count = 0 Then
            Return
        End If
        ' Only the first selected row is used if several are selected.
        defIndex = lvwItemList_No.SelectedIndices(0)
        setDefaultMark()
    End Sub

    Private Sub timerFocus_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The timer disables itself on its first tick, so it fires once.
        timerFocus.Enabled = False
        chkEnable_Acs.Focus()
    End Sub

    ''' <summary>
    ''' 有効な選択肢を選んでいる時だけデフォルトボタンを使えるようにする
    ''' </summary>
    Private Sub myIdle(ByVal sender As Object, ByVal e As System.EventArgs)
        ' For example, with defIndex = 0, selecting a checked row 2 enables the button, while
        ' selecting row 0 or an unchecked row disables it. This keeps an unavailable choice from
        ' becoming the default.
        btnDefault_Acs.Enabled = lvwItemList_No.SelectedIndices.Count > 0 AndAlso _
            lvwItemList_No.SelectedItems(0).Checked AndAlso lvwItemList_No.SelectedIndices(0) <> defIndex
    End Sub

    ''' <summary>
    ''' デフォルトの選択肢に印を付ける
    ''' </summary>
    Private Sub setDefaultMark()
        ' With three rows and defIndex = 1, row 1 shows the resource string in column 2 and rows 0
        ' and 2 are blank, so at most one row is ever marked.
        For i As Integer = 0 To lvwItemList_No.Items.Count - 1
            If i = defIndex Then
                lvwItemList_No.Items(i).SubItems(2).Text = myResMan.GetString(DEFAULT_ITEM_STRING)
            Else
                lvwItemList_No.Items(i).SubItems(2).Text = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' 入力内容をアイテムへ確定する。有効な選択肢が無い場合はエラーとする
    ''' </summary>
    Public Overrides Sub setEditAppData()
        Dim item As SetupItem = scrn.Items(index)
        Dim hasError As Boolean = setItemCommon(item, chkEnable_Acs, txtButtonName_No, cmbButtonKind_No, txtMessage_No)
        ' Writes the checkboxes back by position, which relies on the rows being in the same order
        ' as Choices when Load built them.
        For i As Integer = 0 To lvwItemList_No.Items.Count - 1
            typeItem.Choices(i).Available = lvwItemList_No.Items(i).Checked
        Next
        typeItem.DefaultIndex = defIndex
        ' The count runs after the Available flags are written. It is checked only for an enabled
        ' item that has no earlier error, so an item with all choices unchecked fails only when it
        ' is enabled.
        If Not hasError AndAlso item.Enabled AndAlso getAvailableChoiceCount(scrn) = 0 Then
            myOwner.ShowNecessaryInputErrorMessage()
            hasError = True
        End If
        ' hasError is recorded here, whether it came from the common fields or from the
        ' empty-choice check.
        setItemDataStatus(item, hasError)
    End Sub

    ''' <summary>
    ''' Counts the Available choices of the item at the index field, not at any argument. That
    ''' item's Value must be a SelectTypeItem or DirectCast throws. Returns zero when no choice is
    ''' available.
    ''' </summary>
    Private Function getAvailableChoiceCount(ByVal targetScrn As  _
            SetupChildScreen) As Integer
        Dim j As Integer
        Dim cnt As Integer = 0
        For j = 0 To DirectCast(targetScrn.Items(index).Value, _
            SelectTypeItem).Choices.Count - 1
            If DirectCast(targetScrn.Items(index).Value, _
                SelectTypeItem).Choices(j).Available = True Then
                cnt += 1
            End If
        Next
        Return cnt
    End Function

#End Region

End Class
End Namespace
