Imports DRADEVIO.Framework.Components
Imports DRADEVIO.Framework.Devices.Mosel.PanelShared
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool.Device.Applications

Namespace View.ApplicationSetting.ScanSetting

    Partial Public Class ScanSettingPanel
        Inherits ScanItemPanelBase

        ' シンプルなリストソーターのインスタンスを作成
        Private sorter As ListViewItemComparer

        ''' <summary>
        ''' Resource keys looked up through myResMan for the first column, picked per row by the
        ''' item's IsEnable flag.
        ''' </summary>
        Private Const STRING_ENABLE_ITEM As String = "DRADEVIO.SetupTool.View.ApplicationSetting.ScanSetting.ScanSettingPanel.Listitem.Enable"
        Private Const STRING_DISABLE_ITEM As String = "DRADEVIO.SetupTool.View.ApplicationSetting.ScanSetting.ScanSettingPanel.Listitem.Disable"

        ''' <summary>
        ''' Working copy of the fax setup: set from myScan on Load, replaced by the open editor's
        ''' ScanSettingData on each commit, and written to the application in setEditAppData.
        ''' </summary>
        Private scanData As FaxSetupInformation
        ''' <summary>
        ''' Editor panel currently shown in pnlEditor_No, or Nothing when the selected item has no
        ''' editor.
        ''' </summary>
        Private contrl As ScanItemPanelBase

        Public Sub New()
            InitializeComponent()
            ' Handlers are attached here with AddHandler, not with a Handles clause, so deleting
            ' these lines leaves them unwired.
            AddHandler Load, AddressOf ScanSettingPanel_Load
            AddHandler lvwItemList_No.SelectedIndexChanged, AddressOf lvwItemList_No_SelectedIndexChanged
        End Sub

        ''' <summary>
        ''' スキャン設定の項目を一覧に表示し、先頭の項目を選択する
        ''' </summary>
        Private Sub ScanSettingPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
            scanData = myScan
            myOwner.SetPanelColumnResource(lvwItemList_No, getClassFullPath())
            setListView()
            If lvwItemList_No.Items.Count > 0 Then
                ' Selecting the first row raises SelectedIndexChanged, which opens that item's
                ' editor.
                lvwItemList_No.Items(0).Selected = True
            End If
        End Sub

        ''' <summary>
        ''' スキャン設定の項目（有効、名前、値）を一覧に表示する
        ''' </summary>
        Private Sub setListView()
            ' Rows are reused by index, so a refresh after a commit rewrites their text without
            ' rebuilding the list or losing the selection.
            Dim list As ScanItemInfoList = ListItemInfoFactory.CreatInstance(myResMan).GetScanItemList(scanData)
            Dim selected As Integer = -1
            If lvwItemList_No.SelectedIndices.Count > 0 Then
                selected = lvwItemList_No.SelectedIndices(0)
            End If
            For i As Integer = 0 To list.Count - 1
                Dim lvi As ListViewItem
                If i < lvwItemList_No.Items.Count Then
                    lvi = lvwItemList_No.Items(i)
                Else
                    ' New rows get two empty subitems so SubItems(1) and SubItems(2) exist for the
                    ' name and value.
                    lvi = lvwItemList_No.Items.Add("")
                    lvi.SubItems.Add("")
                    lvi.SubItems.Add("")
                End If
                If list(i).IsEnable Then
                    lvi.SubItems(0).Text = myResMan.GetString(STRING_ENABLE_ITEM)
                Else
                    lvi.SubItems(0).Text = myResMan.GetString(STRING_DISABLE_ITEM)
                End If
                lvi.SubItems(1).Text = list(i).Name
                lvi.SubItems(2).Text = list(i).ValueString
                ' Tag holds the ScanItemInformation that the selection handler uses to choose the
                ' editor panel.
                lvi.Tag = list(i)
            Next
        End Sub

        ''' <summary>
        ''' 選択された項目の編集パネルを表示する（表示中のパネルの内容は確定する）
        ''' </summary>
        Private Sub lvwItemList_No_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Moving the selection also raises this event with nothing selected; returning then
            ' keeps the current editor open until the new row is selected.
            If lvwItemList_No.SelectedIndices.Count = 0 Then
                Return
            End If
            ' Commit must come before Dispose, because commitItemPanel reads ScanSettingData from
            ' the panel being replaced.
            commitItemPanel()
            If Not contrl Is Nothing Then
                contrl.Dispose()
            End If
            contrl = getScanItemPanel(CType(lvwItemList_No.SelectedItems(0).Tag, ScanItemInformation))
            ' Items without an editor leave contrl as Nothing, so the next commit is skipped.
            If contrl Is Nothing Then
                Return
            End If
            With contrl
                .ResourceManager = myResMan
                ' The editor starts from the current working copy; commitItemPanel later takes its
                ' ScanSettingData back.
                .ScanSettingData = scanData
                .FunctionNodeInfo = myNodeInfo
            End With
            contrl.Show(pnlEditor_No, myOwner)
        End Sub

        ''' <summary>
        ''' 表示中の項目パネルの内容を確定し、一覧の表示を更新する
        ''' </summary>
        Private Sub commitItemPanel()
            If contrl Is Nothing Then
                Return
            End If
            ' Adopts the editor's data as the working copy, then refreshes the rows so the name
            ' and value columns show the edit.
            scanData = contrl.ScanSettingData
            setListView()
        End Sub

        ''' <summary>
        ''' スキャン設定をアプリケーションへ確定する
        ''' </summary>
        Public Overrides Sub setEditAppData()
            ' Commits the open editor first, so edits not yet taken in by a selection change still
            ' reach FaxSetting.
            commitItemPanel()
            myAppPck.EditAppData.FaxSetting = scanData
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
