' Edits a list of SNMP search settings, each held as a Hashtable, that is loaded from and saved to
' a settings file through CSnmpSettingManager. Load builds the manager from SettingFileName, takes
' its SettingList and shows one ListView row per Hashtable, with the Hashtable stored in the row's
' Tag. Add, edit and delete go through a mode-specific dialog and then update both the list and
' the rows, so row order and list order stay in step. Context-menu and double-click actions
' forward to the buttons, and updateButtonEnable keeps the buttons and menu items enabled
' together. The list is saved when the form closes.
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.Utility.CheckUtl
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.Utility
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel


Namespace UI

    '
    ''' <summary>
    ''' SettingList
    ''' 　SNMP設定リストWindows
    ''' </summary>
    '
    Public Class SettingList

#Region "Private member variable"

        ''' <summary>
        ''' Created in Load rather than in the constructor, so it is Nothing until the form has
        ''' loaded.
        ''' </summary>
        Private m_SnmpSettingManager As CSnmpSettingManager
        ''' <summary>
        ''' Set from the manager in Load; add and remove act on this list and the rows together.
        ''' </summary>
        Private m_SettingList As System.Collections.ArrayList

        '現在のソート順を保存しておく。(初期値:降順)
        Private m_Order As SortOrder = System.Windows.Forms.SortOrder.Descending

        '設定ファイル名
        Private m_SettingFileName As String


#End Region


#Region "Propertys"

        ''' <summary>
        ''' 設定ファイル名
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property SettingFileName() As String
            Get
                Return m_SettingFileName
            End Get
            Set(ByVal Value As String)
                ' Must be set before the form is shown, because Load passes it to the
                ' CSnmpSettingManager constructor.
                m_SettingFileName = Value
            End Set
        End Property

#End Region

#Region "Functions"

        ''' <summary>
        ''' Runs on every close, including the title-bar close, so the list is saved however the
        ''' dialog is dismissed. After the close button it runs a second time, since that handler
        ''' has already saved. A failed save is reported to the user but never cancels the close.
        ''' </summary>
        Private Sub SettingList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
            Try
                ''初期情報の書き込み
                m_SnmpSettingManager.Save()

                ' e.Cancel is never set, so the form still closes; OK or Cancel only tells the
                ' owner whether the last save succeeded.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK

            Catch ex As Exception
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' 画面のロード
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SettingList_Load1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            'フォームの初期化設定をする
            CCommonUI.InitFormCommonUi(Me, ToolTip1)

            '各コントロールの初期化設定をする
            '各種別項目
            Dim LabelControlList() As Control = {lblTopDiscription_Acs}
            ' ラベルコントロール初期化
            CCommonUI.InitLabel(LabelControlList, Nothing)

            ''コンテキストメニュー
            AppendMenuItem.Text = btnNew_AcsD.Text
            ' The menu items copy the button captions so the wording matches, and their click
            ' handlers only forward to those buttons.
            EditMenuItem.Text = btnEdit_AcsD.Text
            DeleteMenuItem.Text = btnRemove_Acs.Text

            'データ参照
            m_SnmpSettingManager = New CSnmpSettingManager(m_SettingFileName)
            ' Init runs before SettingList is read, so the rows are built from whatever Init
            ' loaded.
            m_SnmpSettingManager.Init()
            m_SettingList = m_SnmpSettingManager.SettingList

            'データの表示を行う
            initUI()
            ' initUI must add the columns first, because updateUI fills SubItems in that column
            ' order.
            updateUI()
            updateCountLabel()
            ' Selecting and focusing the first row lets keyboard use start at once and makes Edit
            ' usable when the list is not empty.
            If DeviceDataGridView.Items.Count > 0 Then
                DeviceDataGridView.Items(0).Focused = True
                DeviceDataGridView.Items(0).Selected = True
                DeviceDataGridView.Focus()
                DeviceDataGridView.Select()
            End If
            ' Runs after the initial selection, so with one or more rows Edit and Delete start
            ' enabled.
            updateButtonEnable()

        End Sub

        ''' <summary>
        ''' Holds the label's original text, captured on the first updateCountLabel call, so each
        ''' call rebuilds the text from it.
        ''' </summary>
        Private m_DescriptionText As String

        ''' <summary>
        ''' Shows the number of settings after the description label's own text.
        ''' </summary>
        Private Sub updateCountLabel()
            ' Without the cached base text, counts would pile up, e.g. "Settings (3) (2)" instead
            ' of "Settings (2)".
            If m_DescriptionText Is Nothing Then m_DescriptionText = lblTopDiscription_Acs.Text
            lblTopDiscription_Acs.Text = String.Format("{0} ({1})", m_DescriptionText, DeviceDataGridView.Items.Count)
        End Sub

        ''' <summary>
        ''' Column 0 shows the search mode and column 1 the address; updateRow relies on this order
        ''' through SubItems(0) and SubItems(1).
        ''' </summary>
        Private Sub initUI()
            DeviceDataGridView.Columns.Add(MyResources.COLUMN_NAME_SEARCHMODE, 180, HorizontalAlignment.Left)
            DeviceDataGridView.Columns.Add(MyResources.COLUMN_NAME_SEARCHADDRESS, 200, HorizontalAlignment.Left)
        End Sub

        Private Sub updateUI()
            ' With no list, the view stays empty and the count label shows 0.
            If (m_SettingList Is Nothing) Then Return
            Dim row As System.Windows.Forms.ListViewItem
            Dim data As System.Collections.Hashtable
            For Each data In m_SettingList
                row = New System.Windows.Forms.ListViewItem(GetModeDisplayString(data))
                row.SubItems.Add(GetAddressDisplayString(data))
                DeviceDataGridView.Items.Add(row)
                ' The Tag points to the same Hashtable that is in m_SettingList, which is how edit
                ' and delete find the setting behind a row.
                row.Tag = data
            Next
        End Sub

        Private Sub DeviceDataGridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeviceDataGridView.DoubleClick
            ' btnEdit_AcsD_Click also requires exactly one selected row, so a double-click with
            ' several rows selected does nothing.
            If DeviceDataGridView.SelectedIndices.Count < 1 Then
                Return
            End If
            btnEdit_AcsD.PerformClick()
        End Sub

        Private Sub DeviceDataGridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DeviceDataGridView.MouseDown

        End Sub

        Private Sub btnNew_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew_AcsD.Click
            '種別選択ダイアログボックスの表示
            Dim modeDialog As New SelectModeDialog()
            Dim selectMode As CSnmpSettingManager.SearchModeEnum
            ' Cancelling the mode choice leaves both the list and the view unchanged.
            If modeDialog.ShowDialog(Me) = DialogResult.Cancel Then Return
            selectMode = modeDialog.Mode

            'データオブジェクトの生成
            Dim setting As System.Collections.Hashtable = m_SnmpSettingManager.CreateInstance(selectMode)

            '設定ダイアログの表示
            Dim settingDialog As Form
            settingDialog = getSettingForm(selectMode)
            ' A mode with no dialog ends the add before anything is changed.
            If settingDialog Is Nothing Then Return

            CType(settingDialog, ISnmpSettingDialog).SettingData = setting
            ' The whole list is passed because the new setting is not in it yet; edit passes every
            ' setting except the one being edited.
            CType(settingDialog, ISnmpSettingDialog).SettingDataList = m_SettingList
            CType(settingDialog, ISnmpSettingDialog).SettingManager = m_SnmpSettingManager
            If settingDialog.ShowDialog(Me) = DialogResult.Cancel Then Return


            ' The setting is added only after the dialog returns something other than Cancel, so a
            ' cancelled dialog leaves no partial entry.
            m_SettingList.Add(setting)

            '行の追加表示
            addToRow(setting)
            ' addToRow appends at the end, so the last item is the new row.
            DeviceDataGridView.Items(DeviceDataGridView.Items.Count - 1).Selected = True
            DeviceDataGridView.Items(DeviceDataGridView.Items.Count - 1).Focused = True
            DeviceDataGridView.Select()

            updateButtonEnable()
            updateCountLabel()
        End Sub

        ''' <summary>
        ''' 設定ダイアログの生成
        ''' </summary>
        ''' <param name="mode"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function getSettingForm(ByVal mode As CSnmpSettingManager.SearchModeEnum) As Form
            Dim settingDialog As Form
            ' Each supported mode maps to its own dialog class; an unknown mode returns Nothing.
            Select Case mode
                Case CSnmpSettingManager.SearchModeEnum.Ipv4Broadcast
                    settingDialog = New V4BroadcastSettingDialog()
                Case CSnmpSettingManager.SearchModeEnum.Ipv4Unitcast
                    settingDialog = New V4UnicastSettingDialog()
                Case CSnmpSettingManager.SearchModeEnum.Ipv6Multicast
                    settingDialog = New V6MulticastSettingDialog()
                Case Else
                    Return Nothing
            End Select

            Return settingDialog
        End Function

        Private Sub addToRow(ByVal setting As System.Collections.Hashtable)
            Dim datas(1) As String

            ' Layout is suspended while the selection is cleared and the row is appended, to avoid
            ' redrawing between those steps.
            DeviceDataGridView.SuspendLayout()

            Dim item As System.Windows.Forms.ListViewItem
            ' Clearing the old selection first leaves only the new row selected.
            For Each item In DeviceDataGridView.SelectedItems
                item.Selected = False
            Next
            Dim newItem As New System.Windows.Forms.ListViewItem(GetModeDisplayString(setting))
            newItem.SubItems.Add(GetAddressDisplayString(setting))
            newItem.Tag = setting
            DeviceDataGridView.Items.Add(newItem)
            newItem.Selected = True

            DeviceDataGridView.ResumeLayout()

        End Sub

        ''' <summary>
        ''' Saves before Close, and SettingList_Closing then saves again.
        ''' </summary>
        Private Sub btnClose_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose_Acs.Click
            ''初期情報の書き込み
            m_SnmpSettingManager.Save()
            Me.Close()
        End Sub

        Private Sub btnEdit_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_AcsD.Click
            If DeviceDataGridView.SelectedItems.Count <> 1 Then Return

            ' The index is read before the modal dialog, and the rows cannot change while that
            ' dialog is open.
            Dim index As Integer = DeviceDataGridView.SelectedItems(0).Index
            Dim setting As System.Collections.Hashtable = CType(DeviceDataGridView.SelectedItems(0).Tag, System.Collections.Hashtable)
            ' The dialog type comes from the mode stored in the setting itself.
            Dim settingDialog As Form = getSettingForm(GetMode(setting))

            ' The dialog gets the same Hashtable that sits in the list and the row Tag, so any
            ' change it makes to that object is already in the list.
            CType(settingDialog, ISnmpSettingDialog).SettingData = setting
            CType(settingDialog, ISnmpSettingDialog).SettingDataList = getDataList(setting)
            CType(settingDialog, ISnmpSettingDialog).SettingManager = m_SnmpSettingManager
            If settingDialog.ShowDialog(Me) = DialogResult.Cancel Then Return

            ' Only the row text is refreshed, from that same Hashtable; nothing is added to or
            ' removed from m_SettingList.
            updateRow(index, setting)
            updateButtonEnable()
        End Sub

        ''' <summary>
        ''' 指定した設定情報とは異なるデータのキャッシュを返す
        ''' </summary>
        ''' <param name="target"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function getDataList(ByVal target As System.Collections.Hashtable) As System.Collections.ArrayList
            ' Builds a new ArrayList, so the dialog never receives m_SettingList itself here.
            Dim result As New System.Collections.ArrayList()
            Dim setting As System.Collections.Hashtable

            For Each setting In m_SettingList
                ' Hashtable does not override Equals, so this is a reference comparison: only the
                ' object being edited is left out, even if another setting holds identical values.
                If Not setting.Equals(target) Then
                    result.Add(setting)
                End If
            Next
            Return result
        End Function

        ''' <summary>
        ''' 指定された行の表示を更新する
        ''' </summary>
        ''' <param name="rowIndex"></param>
        ''' <param name="setting"></param>
        ''' <remarks></remarks>
        Private Sub updateRow(ByVal rowIndex As Integer, ByVal setting As System.Collections.Hashtable)
            ' SubItems(0) is the item's own text, i.e. the mode column.
            DeviceDataGridView.Items(rowIndex).SubItems(0).Text = GetModeDisplayString(setting)
            DeviceDataGridView.Items(rowIndex).SubItems(1).Text = GetAddressDisplayString(setting)
        End Sub

        Private Sub AppendMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppendMenuItem.Click
            btnNew_AcsD.PerformClick()
        End Sub

        Private Sub EditMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMenuItem.Click
            btnEdit_AcsD.PerformClick()
        End Sub

        Private Sub DeleteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMenuItem.Click
            btnRemove_Acs.PerformClick()
        End Sub

        Private Sub btnRemove_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove_Acs.Click
            Dim result As DialogResult
            Dim setting As System.Collections.Hashtable
            ' Nothing happens with no selection, and before the confirmation prompt.
            If DeviceDataGridView.SelectedItems.Count = 0 Then Return
            result = MessageBox.Show(MyResources.COMMON_MESSAGE_CONFIRMDELETE, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.No Then Return

            ' The first selected row's index, used below to pick the row just above it after the
            ' deletion.
            Dim selectingPos As Integer = DeviceDataGridView.SelectedItems(0).Index
            DeviceDataGridView.SuspendLayout()

            Dim row As ListViewItem
            For Each row In DeviceDataGridView.SelectedItems
                '消す
                setting = CType(row.Tag, System.Collections.Hashtable)
                ' ArrayList.Remove removes the first element equal to the Tag, which for
                ' Hashtables means that very object.
                m_SettingList.Remove(setting)
                DeviceDataGridView.Items.Remove(row)
            Next
            'ひとつ減る
            selectingPos -= 1
            For Each row In DeviceDataGridView.Items
                row.Selected = False
            Next
            'ひとつ選択
            If selectingPos >= 0 AndAlso selectingPos < DeviceDataGridView.Items.Count Then
                DeviceDataGridView.Items(selectingPos).Selected = True
                DeviceDataGridView.Items(selectingPos).Focused = True
                DeviceDataGridView.Select()
            End If

            DeviceDataGridView.ResumeLayout()

            updateButtonEnable()
            updateCountLabel()
        End Sub

        ''' <summary>
        ''' Append is always allowed; Edit needs exactly one selected row and Delete at least one.
        ''' </summary>
        Private Sub updateButtonEnable()
            Dim canAppend As Boolean = True
            Dim canDelete As Boolean = True
            Dim canEdit As Boolean = True
            Dim selecteds As Integer = DeviceDataGridView.SelectedItems.Count
            Dim totalRows As Integer = DeviceDataGridView.Items.Count

            If selecteds = 0 Then canDelete = False

            If selecteds <> 1 Then canEdit = False

            ''行はいつでも追加できる
            btnNew_AcsD.Enabled = canAppend
            ''行の数と選択状況によって、編集可不可
            btnEdit_AcsD.Enabled = canEdit
            ''選択行があれば削除可能
            btnRemove_Acs.Enabled = canDelete

            AppendMenuItem.Enabled = canAppend
            EditMenuItem.Enabled = canEdit
            DeleteMenuItem.Enabled = canDelete
        End Sub

        Private Sub DeviceDataGridView_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DeviceDataGridView.KeyUp
            ' The ListView raises no handled event for a selection change, so the buttons are
            ' re-evaluated after every key and mouse release.
            updateButtonEnable()
        End Sub

        Private Sub DeviceDataGridView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DeviceDataGridView.MouseUp
            updateButtonEnable()
        End Sub

        Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
            ' Raises the same HelpRequested event that F1 would raise, passing the current mouse
            ' position.
            Me.OnHelpRequested(New HelpEventArgs(Control.MousePosition))
        End Sub


#End Region

    End Class

End Namespace
