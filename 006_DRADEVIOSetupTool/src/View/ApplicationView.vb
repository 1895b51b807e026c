' Edits one device's list of panel applications in a form built around a tree: a device root, one
' node per application slot, function-group nodes under each filled slot, and extension-item nodes
' under the extension group. TargetData supplies the device and the list. Load builds the tree,
' keeps a cloned snapshot in initApplist and clears every part's status. Each tree selection first
' commits the shown settings panel into appList, shows a new panel for the node, and recolours the
' tree by comparing appList with the snapshot. Add, clear, move and import replace slots through
' setAppToSlot and rebuild nodes inside rebuildTree, so the old panel is not committed during the
' change. Writing validates the list, saves a 1-based clone through the device's application
' editor, and on success takes a new snapshot.
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.Devices.PanelCustomize
Imports DRADEVIO.Framework.Devices.Mosel
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications.Factory
Imports DRADEVIO.Framework.Devices.ApplicationData
Imports DRADEVIO.Framework.Infrastructure
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.Framework.Devices.OpenApi
Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.SetupTool.Device.Applications
Imports DRADEVIO.SetupTool.View.ApplicationSetting
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications.RightFaxNotification
Imports DRADEVIO.SetupTool.View.Wizard.ApplicationWizard


Namespace View
    '-----------------------------------------------------------------------
    ' <summary>
    ' アプリケーション設定ビュークラス
    ' </summary>
    ' <remarks></remarks>
    '-----------------------------------------------------------------------
    Partial Public Class ApplicationView
#Region "フィールド"
        '初期アプリケーション一覧
        Private initApplist As ApplicationList
        '対象デバイスの基本情報
        Private devInf As DeviceBaseInformation
        '編集用アプリケーション一覧
        Private appList As ApplicationList
        '拡張アイテムの一覧情報
        Private exItemList As DRADEVIO.SetupTool.Device.Applications.FunctionGroupList
        '対象デバイスの表示用パネル情報
        Private panel As DevicePanelInformation
        'コントロール管理クラス
        Private contr As DRADEVIO.SetupTool.View.ApplicationSetting.SettingPanelBase
        'アプリケーションエディタ
        Private editor As ApplicationEditorBase
        ''' <summary>
        ''' Set in ApplicationView_Load to the update and error markers that updateNodeTextState
        ''' appends to node text; chkNodeStatus and chkNodeError find changes by searching node text
        ''' for these same strings, so the two must stay in step.
        ''' </summary>
        Private updateString As String = ""
        Private errString As String = ""
        ''' <summary>
        ''' True only while rebuildTree runs its change action; showSettingPanel then skips
        ''' committing the old panel, because the slots and nodes it was editing are being replaced.
        ''' </summary>
        Private isAddApp As Boolean = False
        ''' <summary>
        ''' Last value given to the SelectedNodeIndex setter, used as a zero-based position among
        ''' the extension group's children.
        ''' </summary>
        Private nodeIndex As Integer = 0
#End Region

#Region "コンストラクタ"
        '------------------------------------------------------------------
        ' <summary>
        ' デフォルトコンストラクタ
        ' </summary>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Public Sub New()
            MyBase.New()
            '
            ' Windows フォーム デザイナ サポートに必要です。
            '
            Me.InitializeComponent()
        End Sub
#End Region

#Region "クローズイベント"
        '----------------------------------------------------------------------
        ' <summary>
        ' アプリケーションビュークローズイベントハンドラ
        ' </summary>
        ' <param name="sender">このメソッドが接続されているイベントの発生元オブジェクト</param>
        ' <param name="e">イベントデータ</param>
        ' <remarks></remarks>
        '----------------------------------------------------------------------
        Private Sub ApplicationView_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
            'フォームを閉じる際のパスワード処理
            passwordNormalize()
            'ビューサイズを保存
            saveFormStyle()
            'デバイス一覧の更新
            refreshDeviceSelectView()
        End Sub

        '----------------------------------------------------------------------
        ' <summary>
        ' 子フォームを閉じる際のパスワードの初期化処理を行う <br/>
        ' </summary>
        ' <remarks></remarks>
        '----------------------------------------------------------------------
        Private Sub passwordNormalize()
            ' The device id must be a DeviceId, or the cast fails. When saving is not chosen, the
            ' device operator password and the OpenAPI account and password are blanked as the
            ' form closes, so they are not kept in the device entry afterwards.
            Dim id As DeviceId = CType(devInf.Id, DeviceId)
            With id
                If (Not .IsDevicePasswordSave) Then
                    .DeviceOperator.Password = ""
                End If
                If (Not .IsOpenApiPasswordSave) Then
                    .OpenApiSetting.Password = ""
                    .OpenApiSetting.Account = ""
                End If
            End With
        End Sub
#End Region
#Region "メソッド"
        ''' <summary>
        ''' Called only for slots that are not blank (from setTreeView and from appAddEvent after
        ''' the new application is marked non-blank), so blank slots stay as single nodes with no
        ''' function groups.
        ''' </summary>
        Private Sub addAppNode(ByVal appNode As TreeNode, ByVal index As Integer)
            '子ノードの作成
            createChildNodes(appNode, index)
            'アプリケーションノードの展開
            appNode.Expand()
        End Sub

        ''' <summary>
        ''' These four handlers are attached to whichever panel contr holds;
        ''' removeEventHandlerFromPanel detaches the same four, and showSettingPanel detaches them
        ''' before contr is replaced, so a discarded panel no longer raises events into this form.
        ''' </summary>
        Private Sub addEventHandlerToPanel()
            'アプリ追加イベント
            AddHandler contr.AddedApplication, AddressOf appAddEvent
            'アプリクリアイベント
            AddHandler contr.ClearedApplication, AddressOf appClearEvent
            'データステータス変更イベント
            AddHandler contr.DateStateChanged, AddressOf changeDataState
            'アプリ名編集イベント
            AddHandler contr.EditApplicationName, AddressOf editAppName
        End Sub

        ''' <summary>
        ''' Asks every application in the edit list to recompute its own data status;
        ''' appDataStatusReSet makes the same call before its detailed comparison with the snapshot.
        ''' </summary>
        Private Sub appDataStatusCheck()
            Dim i As Integer

            For i = 0 To appList.Count - 1
                appList(i).SetDataStatus()
            Next

        End Sub
        '閉じるボタンの処理
        Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose_Acs.Click
            ' Closing runs first and detaches the panel's handlers, then Closed blanks unsaved
            ' passwords, stores the form style and refreshes the device list.
            Me.Close()
        End Sub

        '書込みボタン
        Public Sub btnWrite_AcsD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite_AcsD.Click

            'Commit
            contr.setEditAppData()
            'アプリケーションの書込み処理
            writeApplication()
        End Sub
        '-----------------------------------------------------------------------------------------------------------------
        ' <summary>
        '　指定されたアプリケーションリストが、ボタンNoを持っているかを調べる。<br/>
        ' </summary>
        ' <param name="list">アプリケーションリスト</param>
        ' <remarks></remarks>
        '-----------------------------------------------------------------------------------------------------------------
        Private Function isExistApplicationInApplist(ByVal list As ApplicationList) As Boolean
            ' Returns True at the first slot that is not blank; an empty list or one with only
            ' blank slots returns False, and writeApplication then refuses to write.
            Dim i As Integer
            For i = 0 To list.Count - 1
                If Not list.Item(i).IsBlank() Then
                    Return True
                End If
            Next
            Return False
        End Function
        '-----------------------------------------------------------------------------------------------------------------
        ' <summary>
        ' アプリの拡張アイテムの数が上限を超えているかをチェックする（APLAnalizerLib出荷前参照）
        ' </summary>
        ' <param name="targetList">アプリケーションリスト</param>
        ' <returns>True: エラー, False: 正常</returns>
        '-----------------------------------------------------------------------------------------------------------------
        Private Function isOverExtensionItemCountInAppList(ByVal targetList As ApplicationList) As Boolean

            ' Stops at the first application whose count is over 15, so the message reports that
            ' application's excess only. Example: 12 enabled screen items plus three enabled
            ' notifications that each count 2 gives 18, and the message is formatted with 3.
            Dim i As Integer = 0
            Dim rtn As Integer = 0
            Dim ret As Boolean = False
            For i = 0 To targetList.Count - 1
                'アプリの拡張アイテムの上限チェック
                rtn = checkExtensionItemCount(targetList.Item(i))
                ' The limit is inclusive: a total of exactly 15 passes, 16 is reported.
                If rtn > 15 Then
                    ret = True
                    Exit For
                End If
            Next
            If Not ret Then
                Return False
            End If
            'メッセージを表示して True を返す
            MessageBox.Show(Me, _
                            String.Format(myResMan.GetString("DRADEVIO.SetupTool.Message.Error.ItemCountOver"), CStr(rtn - 15)), _
                            "Setup Utility for RightFax", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            Return True

        End Function

        ''' <summary>
        ''' Counts the enabled items of the first screen (which must be a SetupChildScreen), then
        ''' adds 1 or 2 for each enabled notification as itemCountForNotification decides; disabled
        ''' notifications add nothing. Example: 10 enabled items, one enabled plain notification and
        ''' one disabled one gives 11.
        ''' </summary>
        Private Function checkExtensionItemCount(ByVal targetApp As ApplicationInformation) As Integer

            'フォーム部品 
            Dim total As Integer = 0
            Dim i As Integer = 0
            total = CType(targetApp.PanelFirstScreen, SetupChildScreen).Items.EnableCount
            'RVの通知ごとの拡張アイテムをカウントするため、
            'RVの通知をループ
            For i = 0 To targetApp.RightFaxNotifications.Count - 1
                'RVの通知がEnableの場合のみ
                If targetApp.RightFaxNotifications(i).Enabled Then
                    '拡張アイテム数をカウントUp
                    total = total + itemCountForNotification(targetApp.RightFaxNotifications(i))
                End If
            Next
            Return total

        End Function


        '------------------------------------------------------------------
        ' <summary>
        ' アクティブアプリケーションの削除処理を行う <br/>
        ' </summary>
        ' <param name="appIndex"></param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Sub clearAppNode(ByVal clearNode As TreeNode, ByVal appIndex As Integer)
            'ノードのクリア
            With clearNode
                .Nodes.Clear()
                ' Rebuilds the slot title as a two-digit 1-based number plus the new name, e.g.
                ' appIndex 4 gives "05 " and the name. The tag index is appIndex itself, which
                ' matches createAppNode because setAppToSlot keeps each application's Index equal
                ' to its slot.
                .Text = (appIndex + 1).ToString("00") & " " & CType(appList(appIndex), ApplicationBasicInformation).Name
                .Tag = setNodeInformation(.Text, FunctionGroupType.Application, appIndex)
            End With
        End Sub
        '------------------------------------------------------------------
        ' <summary>
        ' 指定されたアプリケーションのノードを生成します。
        ' </summary>
        ' <param name="appIndex"></param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Function createAppNode(ByVal appIndex As Integer) As TreeNode
            ' ToString("00") pads the 1-based slot number: index 0 gives "01", index 9 gives "10".
            ' The tag keeps only this number as NodeText; updateNodeTextState rebuilds Application
            ' node text from the index and the current name, so that tag text is not what the tree
            ' shows.
            Dim indexString As String = (appIndex + 1).ToString("00")
            '新規アプリケーションノードの作成
            Dim appNode As New TreeNode(indexString & " " & CType(appList(appIndex), ApplicationBasicInformation).Name, 1, 1)

            'ノードTagへの設定
            appNode.Tag = setNodeInformation(indexString, DRADEVIO.SetupTool.Device.Applications.FunctionGroupType.Application, CType(appList(appIndex), ApplicationBasicInformation).Index)
            Return appNode

        End Function

        Private Sub createChildNodes(ByVal appNode As TreeNode, ByVal appIndex As Integer)

            ' The local appList holds the function-group definitions from the factory and hides
            ' the field; the field is reached through Me.appList.
            Dim i As Integer = 0
            Dim facFunc As DRADEVIO.SetupTool.Device.Applications.FunctionGroupFactory = getFunctionFactory()
            Dim appList As DRADEVIO.SetupTool.Device.Applications.FunctionGroupList = facFunc.GetFunctionGroup
            Dim funcNode As TreeNode
            'アプリケーション一覧の要素数分、
            ' 拡張アイテムリストを作成する
            For i = 0 To Me.appList.Count - 1
                '拡張アイテムの作成
                setExtensionList(Me.appList(appIndex))
            Next
            'アプリケーションに対応した子ノードの生成
            For i = 0 To appList.Count - 1
                '子ノードの作成
                funcNode = New TreeNode(appList(i).ElementName, appList(i).IconIndex, appList(i).IconIndex)
                '子ノードのtagへの追加
                funcNode.Tag = setNodeInformation(funcNode.Text, appList(i).FunctionType, CType(Me.appList(appIndex), ApplicationBasicInformation).Index)
                '拡張アイテムノードの設定
                If appList(i).FunctionType = FunctionGroupType.Extension Then
                    ' Only the extension group gets grandchildren, one per entry of exItemList
                    ' (loaded in Load), each tagged with the same application index as its parent.
                    setExtensionItemNode(Me.exItemList, funcNode, CType(Me.appList(appIndex), ApplicationBasicInformation).Index)
                End If
                'アプリケーションノードへの追加
                appNode.Nodes.Add(funcNode)
            Next
        End Sub
        '------------------------------------------------------------------
        ' <summary>
        ' SelectTypeItemクラスを生成します。
        ' </summary>
        ' <param name="key">要素名</param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Function createSelectTypeItem(ByVal key As String) As SelectTypeItem
            ' A new ElementFactory is made from the resource manager on each call. A key outside
            ' the five cases leaves item as Nothing, so setting DefaultIndex then raises
            ' NullReferenceException.
            Dim fac As ElementFactory
            Dim item As SelectTypeItem = Nothing
            fac = ElementFactory.CreatInstance(Me.myResMan)
            '要素によって処理を振り分け
            '生成された要素を返す
            Select Case key
                Case "Auth"
                    item = fac.CreateAuthenticationChoices()
                Case "Dlvr"
                    item = fac.CreateDeliveryChoices()
                Case "Frmt"
                    item = fac.CreateFormatChoices()
                Case "HFP"
                    item = fac.CreatePreviewChoices()
                Case "Rez"
                    item = fac.CreateResolutionChoices()
            End Select

            ' DefaultIndex is zero-based here, so 0 picks the first choice; setIndexForSdk adds 1
            ' to it only on the clones written to the device.
            item.DefaultIndex = 0
            item.ItemType = ItemValueTypes.choice
            Return item


        End Function
        '------------------------------------------------------------------
        ' <summary>
        ' 認証チェック用選択要素を生成します。
        ' </summary>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Function createAuthenticationChoices() As SelectTypeItem
            ' Builds the same shape as the factory's authentication choices: each ChoiceItem gets
            ' a schema code, a display name key and a constant output. Choice positions follow the
            ' order of Add, so None is index 0 and Pw is index 1.
            Dim authItem As SelectTypeItem
            Dim choItem As ChoiceItem
            'SelectTypeItemの生成

            authItem = New SelectTypeItem

            choItem = New ChoiceItem
            With choItem
                .Available = True
                .Schema = "None"
                .Name = "Auth.None"
                .OutputType = ChoiceOutputTypes.constValue
            End With
            authItem.Choices.Add(choItem)

            choItem = New ChoiceItem
            With choItem
                .Available = True
                .Schema = "Pw"
                .Name = "Auth.Password"
                .OutputType = ChoiceOutputTypes.constValue
            End With
            authItem.Choices.Add(choItem)

            Return authItem


        End Function
        '------------------------------------------------------------------
        ' <summary>
        ' 配信タイプ用選択要素を生成します。
        ' </summary>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Function createDeliveryChoices() As SelectTypeItem
            Dim deliItem As SelectTypeItem
            Dim choItem As ChoiceItem
            'SelectTypeItemの生成

            deliItem = New SelectTypeItem

            ' Added in this order, the delivery choices take positions 0 Nrml, 1 Scr, 2 Crtf and 3
            ' SC, which is what a DefaultIndex refers to.
            choItem = New ChoiceItem
            With choItem
                .Available = True
                .Schema = "Nrml"
                .Name = "Delivery.Normal"
                .OutputType = ChoiceOutputTypes.constValue
            End With
            deliItem.Choices.Add(choItem)

            choItem = New ChoiceItem
            With choItem
                .Available = True
                .Schema = "Scr"
                .Name = "Delivery.Secure"
                .OutputType = ChoiceOutputTypes.constValue
            End With
            deliItem.Choices.Add(choItem)

            choItem = New ChoiceItem
            With choItem
                .Available = True
                .Schema = "Crtf"
                .Name = "Delivery.Certified"
                .OutputType = ChoiceOutputTypes.constValue
            End With
            deliItem.Choices.Add(choItem)

            choItem = New ChoiceItem
            With choItem
                .Available = True
                .Schema = "SC"
                .Name = "Delivery.SecureCertified"
                .OutputType = ChoiceOutputTypes.constValue
            End With
            deliItem.Choices.Add(choItem)

            Return deliItem

        End Function
        '------------------------------------------------------------------
        ' <summary>
        ' ファイルフォーマット選択要素を生成します。
        ' </summary>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Function createFormatChoices() As SelectTypeItem
            Dim formItem As SelectTypeItem
            Dim choItem As ChoiceItem
            'SelectTypeItemの生成

            formItem = New SelectTypeItem

            ' Format choices take positions 0 TIF, 1 PDF and 2 Ntv in the order they are added.
            choItem = New ChoiceItem
            With choItem
                .Available = True
                .Schema = "TIF"
                .Name = "TIFF"
                .OutputType = ChoiceOutputTypes.constValue
            End With
            formItem.Choices.Add(choItem)

            choItem = New ChoiceItem
            With choItem
                .Available = True
                .Schema = "PDF"
                .Name = "PDF"
                .OutputType = ChoiceOutputTypes.constValue
            End With
            formItem.Choices.Add(choItem)

            choItem = New ChoiceItem
            With choItem
                .Available = True
                .Schema = "Ntv"
                .Name = "Native"
                .OutputType = ChoiceOutputTypes.constValue
            End With
            formItem.Choices.Add(choItem)

            Return formItem

        End Function
        '------------------------------------------------------------------
        ' <summary>
        ' プレビュー用選択要素を生成します。
        ' </summary>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Function createPreviewChoices() As SelectTypeItem
            Dim previewItem As SelectTypeItem
            Dim choItem As ChoiceItem
            'SelectTypeItemの生成

            previewItem = New SelectTypeItem

            ' Preview choices take position 0 for the "true" schema and 1 for the "fals" schema.
            choItem = New ChoiceItem
            With choItem
                .Available = True
                .Schema = "true"
                .Name = "Preview.True"
                .OutputType = ChoiceOutputTypes.constValue
            End With
            previewItem.Choices.Add(choItem)

            choItem = New ChoiceItem
            With choItem
                .Available = True
                .Schema = "fals"
                .Name = "Preview.False"
                .OutputType = ChoiceOutputTypes.constValue
            End With
            previewItem.Choices.Add(choItem)

            Return previewItem

        End Function
        '------------------------------------------------------------------
        ' <summary>
        ' 解像度用選択要素を生成します。
        ' </summary>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Function createResolutionChoices() As SelectTypeItem
            Dim resoItem As SelectTypeItem
            Dim choItem As ChoiceItem
            'SelectTypeItemの生成

            resoItem = New SelectTypeItem

            ' Resolution choices take position 0 for Nrml and 1 for Fine.
            choItem = New ChoiceItem
            With choItem
                .Available = True
                .Schema = "Nrml"
                .Name = "Normal"
                .OutputType = ChoiceOutputTypes.constValue
            End With
            resoItem.Choices.Add(choItem)

            choItem = New ChoiceItem
            With choItem
                .Available = True
                .Schema = "Fine"
                .Name = "Fine"
                .OutputType = ChoiceOutputTypes.constValue
            End With
            resoItem.Choices.Add(choItem)

            Return resoItem

        End Function


        '------------------------------------------------------------------
        ' <summary>
        ' ノードの検索を行う
        ' </summary>
        ' <param name="nodes"></param>
        ' <param name="nodeType"></param>
        ' <returns></returns>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Function findTargetNode(ByVal nodes As TreeNodeCollection, ByVal nodeType As FunctionGroupType) As TreeNode
            ' Depth-first search in preorder: a node is tested before its own children, and the
            ' first match in tree order is returned, or Nothing when no node has that type. Every
            ' node searched must carry a NodeInformation tag.
            For Each nodeP As TreeNode In nodes
                If CType(nodeP.Tag, NodeInformation).NodeType = nodeType Then
                    Return nodeP
                End If
                If nodeP.GetNodeCount(False) > 0 Then
                    nodeP = findTargetNode(nodeP.Nodes, nodeType)
                    If Not nodeP Is Nothing Then
                        Return nodeP
                    End If
                End If
            Next
            Return Nothing
        End Function

        '------------------------------------------------------------------
        ' <summary>
        ' Nodeの配下にある全てのNode.のNodeStatusTagTypeを返す <br/>
        ' </summary>
        ' <param name="node">Node</param>
        ' <returns>小児Node</returns>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Function getChildNodeStatus(ByVal node As TreeNode) As DataStateTypes
            Dim ret As DataStateTypes

            'Error情報が見つかった時点で処理を終了する
            ret = DataStateTypes.NoUpdateData
            ' Looks only at direct children and reads the NodeStatus that updateNodeTextState
            ' stored. Example: child states Update, None, Error give ErrorDataExist at the third
            ' child; None, Update give UpdateDataExist; no children give NoUpdateData.
            For index As Integer = 0 To node.GetNodeCount(False) - 1
                Select Case CType(node.Nodes(index).Tag, NodeInformation).NodeStatus
                    Case DataStateTypes.ErrorDataExist
                        '結果設定後、中断(またはループ終了)
                        ret = DataStateTypes.ErrorDataExist
                        Exit For
                    Case DataStateTypes.UpdateDataExist
                        '後勝ちでSET
                        ret = DataStateTypes.UpdateDataExist
                End Select
            Next
            Return ret
        End Function

        '-----------------------------------------------------------------------------------------------------------------
        ' <summary>
        ' 機能グループのファクトリを取得する
        ' </summary>
        ' <returns>機能グループファクトリ</returns>
        '-----------------------------------------------------------------------------------------------------------------
        Private Function getFunctionFactory() As DRADEVIO.SetupTool.Device.Applications.FunctionGroupFactory
            '初期アプリケーションクラスの生成
            Dim facFunc As DRADEVIO.SetupTool.Device.Applications.FunctionGroupFactory = DRADEVIO.SetupTool.Device.Applications.FunctionGroupFactory.CreatInstance(Me.myResMan)
            ' Each call creates a factory through CreatInstance with this form's resource manager.
            Return facFunc
        End Function

        '-----------------------------------------------------------------------------------------------------------------
        ' <summary>
        ' 指定されたアイテムの拡張アイテムの数を返す
        ' </summary>
        ' <param name="targetItem">調査対象のアイテム</param>
        ' <remarks></remarks>
        '-----------------------------------------------------------------------------------------------------------------
        Private Function itemCountForNotification(ByVal targetItem As FileNotification) As Integer

            ' Compares the runtime class name, so an object of exactly FileNotification counts 1
            ' and an object of any derived class (whose name differs) counts 2.
            If CType(targetItem, Object).GetType().Name.Equals("FileNotification") Then
                Return 1
            Else
                Return 2
            End If

        End Function
        '------------------------------------------------------------------
        ' <summary>
        ' アプリケーション追加
        ' </summary>
        ' <param name="sender">このメソッドが接続されているイベントの発生元オブジェクト</param>
        ' <param name="e">イベントデータ</param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Sub mnuAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
            ' appAddEvent does not read its sender or event data, so the menu and the panel's
            ' AddedApplication event take the same path.
            appAddEvent(Me, Nothing)
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' アプリケーションのクリア処理 <br/>
        ' </summary>
        ' <param name="sender">このメソッドが接続されているイベントの発生元オブジェクト</param>
        ' <param name="e">イベントデータ</param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Sub mnuClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClear.Click
            ' Same path as the panel's ClearedApplication event; the selected application node
            ' decides which slot is cleared.
            appClearEvent(Nothing, Nothing)
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' 閉じる処理
        ' </summary>
        ' <param name="sender">このメソッドが接続されているイベントの発生元オブジェクト</param>
        ' <param name="e">イベントデータ</param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Sub mnuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClose.Click
            Me.Close()
        End Sub
        '------------------------------------------------------------------
        ' <summary>
        ' アプリケーションを下に動かす
        ' </summary>
        ' <param name="sender">このメソッドが接続されているイベントの発生元オブジェクト</param>
        ' <param name="e">イベントデータ</param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Sub mnuDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDown.Click
            ' False moves the selected application one slot down; the last slot does not move.
            moveApplicationNode(False)
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' アプリケーションの保存
        ' </summary>
        ' <param name="sender">このメソッドが接続されているイベントの発生元オブジェクト</param>
        ' <param name="e">イベントデータ</param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Sub mnuSaveFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveFile.Click

            ' The dialog offers .xml files in the user's documents folder, asks before overwriting
            ' and adds the extension.
            Dim saveFileDialog1 As New SaveFileDialog

            Dim i As Integer
            'フィルター設定
            With saveFileDialog1
                .Filter = "(*.xml)|*.xml"
                .FileName = ".xml"
                .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                .OverwritePrompt = True
                .AddExtension = True
            End With

            'Commit
            i = CType(contr.ApplicationDataPack.EditAppData, ApplicationBasicInformation).Index
            ' The shown panel's edit data is written into appList at the position given by its own
            ' Index, so the file includes edits made in the current panel.
            appList.Item(i) = contr.ApplicationDataPack.EditAppData
            ' SaveFileDialog.FileName is a full path, and Path.Combine returns a rooted second
            ' argument unchanged, so the file goes where the user chose. The Finally disposes the
            ' dialog even when serialising throws.
            Try
                'ファイル保存ダイアログ実行
                If (saveFileDialog1.ShowDialog(Me.Parent) = DialogResult.OK) Then
                    'アプリケーションの保存
                    XmlSerializeUtility.Save(System.IO.Path.Combine(SystemDataDirectory, saveFileDialog1.FileName), appList)
                End If
            Finally
                saveFileDialog1.Dispose()
                saveFileDialog1 = Nothing
            End Try
        End Sub
        '------------------------------------------------------------------
        ' <summary>
        ' アプリケーションを上に動かす
        ' </summary>
        ' <param name="sender">このメソッドが接続されているイベントの発生元オブジェクト</param>
        ' <param name="e">イベントデータ</param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Sub mnuUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUp.Click
            ' True moves the selected application one slot up; slot 0 does not move.
            moveApplicationNode(True)
        End Sub
        '------------------------------------------------------------------
        ' <summary>
        ' アプリケーションの書込み
        ' </summary>
        ' <param name="sender">このメソッドが接続されているイベントの発生元オブジェクト</param>
        ' <param name="e">イベントデータ</param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Sub mnuWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
            'Commit
            contr.setEditAppData()
            'アプリケーションの書込み処理
            writeApplication()
        End Sub
#Region "processingApplicationXXXX"
        '------------------------------------------------------------------
        ' <summary>
        ' ユーザアプリ情報の下移動
        ' </summary>
        ' <param name="selectedIndex">選択されたアプリケーションのインデックス</param>
        ' <returns>移動後のインデックス</returns>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Function processingApplicationDown(ByVal selectedIndex As Integer, _
                                                   ByVal targetApplication As Mosel.PanelApplications.ApplicationInformation, _
                                                   ByVal targetInitApplication As DRADEVIO.Framework.Devices.Mosel.PanelApplications.ApplicationInformation _
                                                   ) As Integer

            ' The caller has already removed the application from selectedIndex, so inserting one
            ' place later puts it after the application that moved into its old place. Example:
            ' [A,B,C] moving A from 0: after removal [B,C], insert at 1 gives [B,A,C] and returns
            ' 1.
            appList.Insert(selectedIndex + 1, targetApplication)
            Return selectedIndex + 1
        End Function
        '------------------------------------------------------------------
        ' <summary>
        ' ユーザアプリ情報の上移動 
        ' </summary>
        ' <param name="selectedIndex">選択されたアプリケーションのインデックス</param>
        ' <returns>移動後のインデックス</returns>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Function processingApplicationUp(ByVal selectedIndex As Integer, _
                                                 ByVal targetApplication As Mosel.PanelApplications.ApplicationInformation, _
                                                 ByVal targetInitApplication As DRADEVIO.Framework.Devices.Mosel.PanelApplications.ApplicationInformation _
                                                 ) As Integer

            ' Example: [A,B,C] moving C from 2: after removal [A,B], insert at 1 gives [A,C,B] and
            ' returns 1. moveApplicationNode refuses index 0, so the insert position is never
            ' negative.
            appList.Insert(selectedIndex - 1, targetApplication)
            Return selectedIndex - 1
        End Function
#End Region
        '------------------------------------------------------------------
        ' <summary>
        ' アプリケーション一覧のインデックスを現在のインデックスで更新する
        ' </summary>
        ' <param name="list">アプリケーションリスト</param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Sub refreshApplicationIndex(ByVal list As ApplicationList)
            ' Sets Index, NowIndex and InitIndex all to the current position; writeApplication
            ' calls it after a successful write, so the written order becomes the new initial
            ' order that setInitAppList then copies.
            Dim i As Integer
            For i = 0 To list.Count - 1
                CType(list(i), ApplicationBasicInformation).Index = i
                CType(list(i), ApplicationBasicInformation).NowIndex = i
                CType(list(i), ApplicationBasicInformation).InitIndex = i
            Next
        End Sub

        Private Sub refreshDeviceSelectView()
            'デバイス選択ビューの検索
            Dim child As Form
            ' Needs this form to be an MDI child, since MdiParent is read without a check; every
            ' child named DeviceSelectView has its device list reloaded.
            For Each child In MdiParent.MdiChildren
                If child.Name.Equals("DeviceSelectView") Then
                    CType(child, DeviceSelectView).SetDeviceListView()
                End If
            Next
        End Sub
        '------------------------------------------------------------------
        ' <summary>
        ' デバイスへの保存
        ' </summary>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Sub saveApplication()
            ' Changes go to devApp, a list of clones, so appList keeps its zero-based Index and
            ' DefaultIndex. devApp takes the button name and a DefaultIndex one higher, e.g. 0
            ' becomes 1. The editor comes from the device information with the device's operator.
            Dim fac As ElementFactory = ElementFactory.CreatInstance(Me.myResMan)
            Dim cond As AutoSaveCondition
            Dim i As Integer
            Dim devApp As New ApplicationList
            Dim idx As Integer = 0
            Dim argument As New DeviceLockParameterBase
            cond = New AutoSaveCondition

            '対象デバイスの保存
            editor = devInf.GetApplicationEditor(CType(devInf.Id, DeviceId).DeviceOperator)

            devApp.ButtonName = appList.ButtonName
            devApp.DefaultIndex = appList.DefaultIndex + 1
            For i = 0 To appList.Count - 1
                devApp.Add(appList.Item(i).Clone())
                ' Fixed hidden elements and setIndexForSdk are applied only to clones of slots
                ' that are not blank. The Index assignment after this block then gives every slot,
                ' blank ones included, its 1-based position, e.g. slot 0 becomes 1.
                If Not appList(i).IsBlank Then
                    '固定要素の追加（非表示要素)
                    fac.setFixedElement(devApp(i))
                    '通知の連番を設定
                    setIndexForSdk(devApp(i))
                End If
                '0はブランク
                CType(devApp(i), ApplicationBasicInformation).Index = i + 1
            Next
            '全設定を上書き
            cond.IsOverWrite = True
            ' SaveAll gets the full 1-based list, the overwrite condition and the snapshot taken
            ' at load or after the last write.
            editor.SaveAll(devApp, cond, initApplist)
        End Sub
        '-----------------------------------------------------------------------------------------------------------------
        ' <summary>
        ' アプリケーションリストを内部変数applistからデバイスへ保存する<br/>
        ' </summary>
        ' <remarks></remarks>
        '-----------------------------------------------------------------------------------------------------------------
        Private Function saveApplicationToDevice() As Boolean
            'リストの保存
            Try
                ' Each known failure shows its own message and returns False, so writeApplication
                ' keeps the old snapshot and the change markers. Catch clauses are tried in order,
                ' and ApplicationException is the broadest, so it stays last; other exception
                ' types are not caught here.
                saveApplication()
            Catch ex As DeviceConnectException
                ShowErrorMessage("Error.Connect", "")
                Return False
            Catch exTimeout As DeviceConnectTimeOutException
                ShowErrorMessage("DeviceTimeOut", "")
                Return False
            Catch exParam As InvalidConnectParameterException
                ShowErrorMessage("Error.Write", "")
                Return False
            Catch exWeb As OpenApiException
                ShowErrorMessage("Error.Write", "")
                Return False
            Catch exLock As DeviceLockFailedException
                ShowErrorMessage("Error.DeviceLock", "")
                Return False
            Catch exApp As ApplicationException
                ShowErrorMessage("Error.Write", "")
                Return False
            End Try
            Return True
        End Function

        '------------------------------------------------------------------
        ' <summary>
        ' 選択されたノードのプロパティを設定します。
        ' </summary>
        ' <value>選択されたアプリケーションのインデックス</value>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Public Overrides Property SelectedNodeIndex() As Integer
            Get
                ' The getter returns the base class value, while the setter only stores nodeIndex
                ' and moves the selection.
                Return MyBase.SelectedNodeIndex
            End Get
            Set(ByVal value As Integer)
                ' When the selected node is the extension group and nodeIndex is below its child
                ' count, selection moves to that child, which raises AfterSelect and shows the
                ' item's editor. Example: five children and value 2 select the third; 5 or more
                ' leaves the selection alone.
                nodeIndex = value
                '拡張ノードが選択されている場合、指定された拡張アイテムのノードを選択する
                If Not trvApplication_No.SelectedNode Is Nothing AndAlso _
                   CType(trvApplication_No.SelectedNode.Tag, NodeInformation).NodeType = FunctionGroupType.Extension AndAlso _
                   nodeIndex < trvApplication_No.SelectedNode.Nodes.Count Then
                    trvApplication_No.SelectedNode = trvApplication_No.SelectedNode.Nodes(nodeIndex)
                End If
            End Set
        End Property
        '------------------------------------------------------------------
        ' <summary>
        ' アプリケーション一覧のインデックスを現在のインデックスで更新する
        ' </summary>
        ' <param name="list">アプリケーションリスト</param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Sub setApplicationListIndex(ByVal appList As ApplicationList)
            ' Sets Index and NowIndex to each position but leaves InitIndex alone, unlike
            ' refreshApplicationIndex, so after a move each application keeps the InitIndex it
            ' had.
            Dim i As Integer
            For i = 0 To appList.Count - 1
                'それぞれのインデックスを設定
                CType(appList(i), ApplicationBasicInformation).Index = i
                CType(appList(i), ApplicationBasicInformation).NowIndex = i

            Next
        End Sub
        '-----------------------------------------------------------------------------------------------------------------
        ' <summary>
        ' アプリケーション情報を初期情報で設定する
        ' </summary>
        ' <remarks></remarks>
        '-----------------------------------------------------------------------------------------------------------------
        Private Sub setDefaultAppData(ByVal app As Mosel.PanelApplications.ApplicationInformation)
            ' Gives an application a new FtpServerSetting and an empty SetupChildScreen; used on
            ' blank slots so code that reads ServerSetting.DataStatus or the screen items finds
            ' objects there.
            With app
                .ServerSetting = New FtpServerSetting
                .PanelFirstScreen = New SetupChildScreen
            End With
        End Sub
        '------------------------------------------------------------------
        ' <summary>
        ' Node情報に拡張アイテムの情報を設定します。
        ' </summary>
        ' <param name="list">拡張アイテムリスト</param>
        ' <param name="root">対象ノード</param>
        ' <param name="index">アプリケーションインデックス</param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Sub setExtensionItemNode(ByVal list As DRADEVIO.SetupTool.Device.Applications.FunctionGroupList, ByVal root As TreeNode, ByVal index As Integer)
            ' Adds one child per list entry, in list order, with the entry's name and icon, all
            ' tagged with the same application index.
            Dim i As Integer
            Dim child As TreeNode
            For i = 0 To list.Count - 1
                '子ノードの作成
                child = New TreeNode(list(i).ElementName, list(i).IconIndex, list(i).IconIndex)
                'ノードインフォメーションのセット
                child.Tag = setNodeInformation(child.Text, list(i).FunctionType, index)
                '子ノードへの追加

                root.Nodes.Add(child)
            Next
        End Sub
        '------------------------------------------------------------------
        ' <summary>
        ' アプリケーションに拡張アイテムのリストを作成する。
        ' </summary>
        ' <param name="app">アプリケーション情報</param>
        ' <returns>拡張アイテムリスト作成済みアプリケーション情報</returns>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Function setExtensionList(ByVal app As Mosel.PanelApplications.ApplicationInformation) As Mosel.PanelApplications.ApplicationInformation
            ' Merges the application's first screen with the full extension list from the factory,
            ' keeping the factory's order. The application's own items are taken by a separate
            ' counter j, so they must be the factory items it contains, in factory order. Example:
            ' factory [A,B,C], application [A,C] gives [A (own), B (new, disabled, factory value
            ' and text), C (own)]. setItemIndex relies on this order, since it reads items by
            ' fixed position.
            Dim data As SetupChildScreen
            Dim extItem As SetupChildScreen
            Dim i As Integer
            Dim j As Integer
            Dim newData As SetupChildScreen
            Dim item As SetupItem

            data = CType(app.PanelFirstScreen, SetupChildScreen)
            extItem = ElementFactory.CreatInstance(Me.myResMan).GetAllExtensionItemData
            newData = New SetupChildScreen()
            i = 0
            j = 0
            For i = 0 To extItem.Items.Count - 1
                If Not data.ContainSchema(extItem.Items.Item(i).TagName) Then
                    item = New SetupItem
                    item.Enabled = False
                    item.Value = extItem.Items.Item(i).Value
                    item.Text = extItem.Items.Item(i).Text
                    item.TagName = extItem.Items.Item(i).TagName
                    newData.Items.Add(item)
                Else
                    newData.Items.Add(data.Items.Item(j))
                    j = j + 1
                End If
            Next
            ' Title, visibility and index carry over, and the merged screen replaces
            ' PanelFirstScreen on the same application object that is returned.
            With newData
                .Title = data.Title
                .Visible = data.Visible
                .Index = data.Index
            End With
            app.PanelFirstScreen = newData
            Return app
        End Function
#Region "setIndexForSdk"
        '-----------------------------------------------------------------------------------------------------------------
        ' <summary>
        ' SDK向けにアイテムのインデックスを調整する。
        ' </summary>
        ' <param name="app"></param>
        ' <remarks></remarks>
        '-----------------------------------------------------------------------------------------------------------------
        Private Sub setIndexForSdk(ByVal app As Mosel.PanelApplications.ApplicationInformation)
            ' Applied in saveApplication to the clones in devApp: raises the application Index by
            ' 1 and every choice item's DefaultIndex by 1, e.g. a choice defaulting to 0 (the
            ' first) goes out as 1.
            Dim i As Integer = 0

            Dim setupScreen As SetupChildScreen
            setupScreen = CType(app.PanelFirstScreen, SetupChildScreen)
            With app
                CType(app, ApplicationBasicInformation).Index += 1
            End With
            For i = 0 To setupScreen.Items.Count - 1
                If setupScreen.Items(i).Value.ItemType = ItemValueTypes.choice Then
                    With CType(setupScreen.Items(i).Value, SelectTypeItem)
                        .DefaultIndex = .DefaultIndex + 1
                    End With

                End If
            Next

        End Sub
#End Region

        '-----------------------------------------------------------------------------------------------------------------
        ' <summary>
        ' 初期アプリケーションリストの保持
        ' </summary>
        ' <remarks></remarks>
        '-----------------------------------------------------------------------------------------------------------------
        Private Sub setInitAppList()
            ' Blank slots get default data on the live application before it is cloned, so both
            ' the snapshot and appList have a server setting and a screen. Each clone's InitIndex
            ' is its position. Called at load and after each successful write.
            Dim i As Integer = 0
            initApplist = New ApplicationList
            With initApplist
                .ButtonName = appList.ButtonName
                .DefaultIndex = appList.DefaultIndex
            End With
            For i = 0 To appList.Count - 1
                With appList.Item(i)
                    If .IsBlank Then
                        setDefaultAppData(appList.Item(i))
                    End If
                    initApplist.Add(.Clone)
                    CType(initApplist.Item(i), ApplicationBasicInformation).InitIndex = i
                End With

            Next
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' ノードインフォメーションの設定します。 <br/>
        ' </summary>
        ' <param name="text"></param>
        ' <param name="type"></param>
        ' <returns></returns>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Function setNodeInformation(ByVal text As String, ByVal type As DRADEVIO.SetupTool.Device.Applications.FunctionGroupType, ByVal index As Integer) As DRADEVIO.SetupTool.Device.Applications.NodeInformation

            ' A new NodeInformation per node; NodeStatus is set later by updateNodeTextState.
            Dim info As New NodeInformation

            With info
                .NodeText = text
                .NodeType = type
                .ParentApplicationIndex = index
            End With

            Return info

        End Function
        '------------------------------------------------------------------
        ' <summary>
        ' NodesのTextをリソースから設定する。 <br/>
        ' </summary>
        ' <param name="nodes"></param>
        ' <param name="rootName"></param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Sub setNodesResource(ByVal nodes As TreeNodeCollection, ByVal rootName As String)
            ' Recurses through every descendant, replacing each node's text with the resource
            ' string found by rootName followed by the name of the node's type.
            For Each child As TreeNode In nodes
                'Nodeの設定
                setNodeText(child, rootName)
                'Nodeの子の設定
                setNodesResource(child.Nodes, rootName)
            Next
        End Sub
        '------------------------------------------------------------------
        ' <summary>
        ' NodeのTextをリソースから設定する。 <br/>
        ' </summary>
        ' <param name="node"></param>
        ' <param name="nameSpc"></param>
        ' <remarks></remarks>
        '------------------------------------------------------------------
        Private Sub setNodeText(ByVal node As TreeNode, ByVal nameSpc As String)
            ' The node's tag must be a NodeInformation; the resource key is nameSpc joined to the
            ' enum name of the node's type.
            Dim info As NodeInformation = CType(node.Tag, NodeInformation)
            node.Text = Me.myResMan.GetString(nameSpc & info.NodeType.ToString)
        End Sub
        '-----------------------------------------------------------------------------------------------------------------
        ' <summary>
        ' 対象機器の情報を設定する
        ' </summary>
        ' <param name="devInf">対象機器</param>
        ' <param name="appList">対象機器のアプリケーションリスト</param>
        ' <remarks></remarks>
        '-----------------------------------------------------------------------------------------------------------------
        Public Sub TargetData(ByVal devInf As DeviceBaseInformation, ByVal appList As ApplicationList)
            '対象端末情報の設定
            panel = New Device.DevicePanelInformation

            '対象デバイス情報の保持
            Me.devInf = devInf
            'アプリケーションリストの保持
            Me.appList = appList

            'パネル情報への設定
            With panel
                ' Must run before the form loads: Load reads devInf and appList, and setTreeView
                ' uses panel.SysName as the root node text.
                .IpAddress = devInf.Id.IpAddress
                .ProductName = devInf.Id.ProductName
                .SysName = devInf.Id.SysName
            End With

        End Sub

#Region "データステータスチェック組関数群"
        '-----------------------------------------------------------------
        ' アプリ別データステータスクリア
        '-----------------------------------------------------------------
        Private Sub appDataStatusReSet()
            ' Recomputes the per-part statuses of each application by comparing it with the
            ' snapshot at the same position, so after a move slot i is compared with whatever was
            ' at slot i when the snapshot was taken. An application equal to its snapshot keeps
            ' only what SetDataStatus gave it.
            Dim i As Integer
            Dim j As Integer

            For i = 0 To appList.Count - 1

                With appList.Item(i)
                    .SetDataStatus()
                    If Not .Equals(CType(initApplist.Item(i), ApplicationBasicInformation)) Then
                        Dim obj As SetupChildScreen = CType(.PanelFirstScreen, SetupChildScreen)
                        For j = 0 To obj.Items.Count - 1
                            With obj.Items(j)
                                ' An item already marked invalid keeps that mark, so a validation
                                ' error survives this reset. Item j is compared with item j of the
                                ' initial screen, so both screens must share one layout; an item the
                                ' initial screen lacks (an application added to a blank slot) is new.
                                If Not .DataStatus = DataStatusTypes.invalid Then
                                    If j < CType(initApplist.Item(i).PanelFirstScreen, SetupChildScreen).Items.Count AndAlso _
                                            .Equals(CType(initApplist.Item(i).PanelFirstScreen, SetupChildScreen).Items.Item(j)) Then
                                        .DataStatus = DataStatusTypes.crean
                                    Else
                                        .DataStatus = DataStatusTypes.update
                                    End If
                                End If
                            End With

                        Next
                        ' The server setting and the fax setting follow the same rule as the
                        ' items: an invalid mark stays, an equal one becomes crean, anything else
                        ' becomes update.
                        With .ServerSetting
                            If Not .DataStatus = DataStatusTypes.invalid Then
                                If .Equals(initApplist.Item(i).ServerSetting) Then
                                    .DataStatus = DataStatusTypes.crean
                                Else
                                    .DataStatus = DataStatusTypes.update
                                End If
                            End If
                        End With
                        With .FaxSetting
                            If Not .DataStatus = DataStatusTypes.invalid Then
                                If .Equals(initApplist.Item(i).FaxSetting) Then
                                    .DataStatus = DataStatusTypes.crean
                                Else
                                    .DataStatus = DataStatusTypes.update
                                End If
                            End If
                        End With
                        For j = 0 To .RightFaxNotifications.Count - 1
                            With .RightFaxNotifications.Item(j)
                                If Not .DataStatus = DataStatusTypes.invalid Then
                                    ' A notification that the initial application lacks, and that is
                                    ' not invalid, is marked update.
                                    If initApplist.Item(i).RightFaxNotifications.Count > j AndAlso _
                                            .Equals(initApplist.Item(i).RightFaxNotifications.Item(j)) Then
                                        .DataStatus = DataStatusTypes.crean
                                    Else
                                        .DataStatus = DataStatusTypes.update
                                    End If
                                End If
                            End With
                        Next
                    End If

                End With
            Next

        End Sub
        '-----------------------------------------------------------------------------------------------------------------
        ' <summary>
        ' アプリケーションノードのデータステータスをチェックする（アプリケーションデータは内部変数applist）
        ' </summary>
        ' <returns>タイプ(NoUpdateData, UpdateDataExist, ErrorDataExist)</returns>
        ' <remarks></remarks>
        '-----------------------------------------------------------------------------------------------------------------
        Private Function appNodeStatusCheck(ByVal prtNode As TreeNode) As DataStateTypes

            ' Walks the direct children of prtNode; for each it works out the child's own status,
            ' lets a recursive check of the child's subtree replace that when the subtree reports
            ' changes, writes the result into the child's text, and adds it to running totals. At
            ' the end prtNode itself is marked through changeDataState and the totals are
            ' returned, with error winning over update.
            Dim i As Integer
            Dim j As Integer
            '子ノード配下のエラー存在をチェッック
            Dim errExists As Boolean = False
            '子ノード配下に更新済み情報があるかをチェック
            Dim updExists As Boolean = False

            '子ノードに対するエラーチェック
            Dim errChildExists As Boolean = False
            '子ノードに対する更新済み情報があるかをチェック
            Dim updChildExists As Boolean = False

            Dim childStatus As DataStateTypes = DataStateTypes.NoUpdateData
            Dim nodeStatus As NodeInformation
            Dim targetItem As Mosel.PanelApplications.SetupItem
            Dim setupApp As Mosel.PanelApplications.ApplicationInformation
            Dim sChangedEventArgs As ApplicationSetting.DateStateChangedEventArgs = New ApplicationSetting.DateStateChangedEventArgs()
            Dim first As TreeNode = prtNode.FirstNode

            For i = 0 To prtNode.GetNodeCount(False) - 1

                childStatus = DataStateTypes.NoUpdateData
                nodeStatus = CType(first.Tag, NodeInformation)

                ' The comparison is on the enum's numeric value: every type at or above 7 is
                ' treated as a single-item node and looked up by setItemIndex in the parent
                ' application's first screen.
                If nodeStatus.NodeType >= 7 Then
                    ' Reads the item at the fixed position for this node type; an invalid item
                    ' makes an error, an updated one an update.
                    targetItem = CType(appList(nodeStatus.ParentApplicationIndex).PanelFirstScreen, SetupChildScreen).Items(setItemIndex(nodeStatus.NodeType))
                    If targetItem.DataStatus = DataStatusTypes.invalid Then
                        childStatus = DataStateTypes.ErrorDataExist
                    ElseIf targetItem.DataStatus = DataStatusTypes.update Then
                        childStatus = DataStateTypes.UpdateDataExist
                    End If

                Else
                    setupApp = appList.Item(nodeStatus.ParentApplicationIndex)
                    Select Case nodeStatus.NodeType
                        Case FunctionGroupType.Device
                            ' Button name and default index belong to the whole list, so any node
                            ' of Device type compares them with the snapshot.
                            If Not appList.ButtonName.Equals(initApplist.ButtonName) Then
                                childStatus = DataStateTypes.UpdateDataExist
                            End If
                            If appList.DefaultIndex <> initApplist.DefaultIndex Then
                                childStatus = DataStateTypes.UpdateDataExist
                            End If
                        Case FunctionGroupType.Application 'アプリケーションイベント　現在のindex情報を渡している。
                            ' An application equal to its snapshot is unchanged; otherwise a
                            ' non-blank application whose subtree text already carries the error
                            ' marker is an error, and any other difference is an update.
                            If CType(setupApp, ApplicationBasicInformation).Equals(CType(initApplist.Item(nodeStatus.ParentApplicationIndex), ApplicationBasicInformation)) Then
                                childStatus = DataStateTypes.NoUpdateData
                            ElseIf Not CType(setupApp, ApplicationBasicInformation).IsBlank AndAlso chkNodeError(first) Then
                                childStatus = DataStateTypes.ErrorDataExist
                            Else
                                childStatus = DataStateTypes.UpdateDataExist
                            End If
                        Case FunctionGroupType.Server
                            ' The server and scan cases read the status that appDataStatusReSet
                            ' set on the server and fax setting.
                            If setupApp.ServerSetting.DataStatus = DataStatusTypes.invalid Then
                                childStatus = DataStateTypes.ErrorDataExist
                            ElseIf setupApp.ServerSetting.DataStatus = DataStatusTypes.update Then
                                childStatus = DataStateTypes.UpdateDataExist
                            End If
                        ' No status is set here; the recursive check below supplies it from the
                        ' extension item nodes.
                        Case FunctionGroupType.Extension
                            '相当の処理はChildScreenEventArgsイベントの処理により前もって済んでいる
                        Case FunctionGroupType.Scan
                            If setupApp.FaxSetting.DataStatus = DataStatusTypes.invalid Then
                                childStatus = DataStateTypes.ErrorDataExist
                            ElseIf setupApp.FaxSetting.DataStatus = DataStatusTypes.update Then
                                childStatus = DataStateTypes.UpdateDataExist
                            End If
                        Case FunctionGroupType.Notification
                            'Notificationの処理
                            For j = 0 To setupApp.RightFaxNotifications.Count - 1
                                ' Any invalid notification makes the group an error; otherwise any
                                ' updated one makes it an update.
                                Select Case setupApp.RightFaxNotifications.Item(j).DataStatus
                                    Case DataStatusTypes.invalid
                                        errChildExists = True
                                    Case DataStatusTypes.update
                                        updChildExists = True
                                End Select
                            Next
                            'Error情報が見つかった時点で処理を終了する
                            If errChildExists Then
                                '結果設定
                                childStatus = DataStateTypes.ErrorDataExist
                            ElseIf updChildExists Then
                                '後勝ちでSET
                                childStatus = DataStateTypes.UpdateDataExist
                            End If
                    End Select
                End If

                ' These flags record the child's own status for the totals, even when the
                ' recursive check below changes what the child shows.
                If childStatus = DataStateTypes.ErrorDataExist Then
                    errChildExists = True
                ElseIf childStatus = DataStateTypes.UpdateDataExist Then
                    updChildExists = True
                End If

                ' 配下にNodeが存在する場合には、配下のNode.Textに
                ' 更新状態についてのマーキングが行われているかを調査する
                If Not first.GetNodeCount(True) <= 0 Then
                    ' A subtree result other than NoUpdateData replaces the child's own status.
                    ' Example: an application node with an error in its server child gets
                    ' ErrorDataExist from the recursion. When the subtree reports nothing, the
                    ' child's own flags decide.
                    childStatus = appNodeStatusCheck(first)
                    If childStatus = DataStateTypes.NoUpdateData Then
                        If errChildExists Then
                            childStatus = DataStateTypes.ErrorDataExist
                        ElseIf updChildExists Then
                            childStatus = DataStateTypes.UpdateDataExist
                        End If
                    End If
                End If

                ' Writes the marker into the child's text and stores the status in its tag.
                updateNodeTextState(first, childStatus)

                If errChildExists Then
                    errExists = True
                End If
                If updChildExists Then
                    updExists = True
                End If
                ' Cleared so each child starts its own check without the previous child's flags.
                errChildExists = False
                updChildExists = False

                first = first.NextNode
            Next
            If errExists Then
                childStatus = DataStateTypes.ErrorDataExist
            ElseIf updExists Then
                childStatus = DataStateTypes.UpdateDataExist
            End If

            ' prtNode is passed as the sender, so changeDataState marks this node's text directly
            ' instead of starting a full refresh.
            sChangedEventArgs.DataStatus = childStatus
            changeDataState(prtNode, sChangedEventArgs)
            If errExists Then
                Return DataStateTypes.ErrorDataExist
            ElseIf updExists Then
                Return DataStateTypes.UpdateDataExist
            End If
        End Function

        '-----------------------------------------------------------------
        ' setupItemIndexの値を設定する
        ' 入力：item type
        ' 出力：index
        ' 認識：アイテム順は
        '       IDItem(0),NameItem(1),GeneralFaxNumItem(2),GeneralVoiceNumItem(3),PersonalFaxNumItem(4),PersonalVoiceNumItem(5)
        '       Password(6),Authentication(7),Delivery(8),Subject(9),DelaySend(10),BillingCode1(11),BillingCode2(12),CoverSheet(13),
        '       DocumentPassword(14),Preview(15),Timeout(16)
        '-----------------------------------------------------------------
        Private Function setItemIndex(ByVal itemType As FunctionGroupType) As Integer
            ' Maps each item node type to its fixed position in the merged first screen, e.g.
            ' DeliveryItem to 8. A type not listed falls through, and the function returns the
            ' Integer default, 0.
            Select Case itemType
                Case FunctionGroupType.IdItem
                    Return 0
                Case FunctionGroupType.NameItem
                    Return 1
                Case FunctionGroupType.GeneralFaxNumItem
                    Return 2
                Case FunctionGroupType.GeneralVoiceNumItem
                    Return 3
                Case FunctionGroupType.PersonalFaxNumItem
                    Return 4
                Case FunctionGroupType.PersonalVoiceNumItem
                    Return 5
                Case FunctionGroupType.PasswordItem
                    Return 6
                Case FunctionGroupType.AuthenticationItem
                    Return 7
                Case FunctionGroupType.DeliveryItem
                    Return 8
                Case FunctionGroupType.SubjectItem
                    Return 9
                Case FunctionGroupType.DelaySendItem
                    Return 10
                Case FunctionGroupType.BillingCode1Item
                    Return 11
                Case FunctionGroupType.BillingCode2Item
                    Return 12
                Case FunctionGroupType.CoverSheetItem
                    Return 13
                Case FunctionGroupType.DocumentPasswordItem
                    Return 14
                Case FunctionGroupType.HoldForPreviewItem
                    Return 15
                Case FunctionGroupType.TimeoutDateTime
                    Return 16
            End Select
        End Function

        '-----------------------------------------------------------------
        ' prtNode内にエラー項目があるかチェック
        ' 入力：親ノード
        ' 出力：エラーの有無
        '-----------------------------------------------------------------
        Private Function chkNodeError(ByVal prtNode As System.Windows.Forms.TreeNode) As Boolean
            ' Searches every descendant depth-first and stops at the first one whose text contains
            ' the error marker after position 0; markers are appended after the name, so they
            ' never sit at position 0.
            Dim i As Integer
            Dim errChildExists As Boolean

            Dim first As TreeNode = prtNode.FirstNode
            For i = 0 To prtNode.GetNodeCount(False) - 1
                If first.Text.IndexOf(errString) > 0 Then
                    '結果設定後、中断(またはループ終了)
                    Return True
                End If

                ' 配下にNodeが存在する場合には、配下のNode.Textに
                ' 更新状態についてのマーキングが行われているかを調査する
                If first.GetNodeCount(True) > 0 Then
                    errChildExists = chkNodeError(first)
                    If errChildExists Then
                        Return True
                    End If
                End If
                '次のノードの取得
                first = first.NextNode
            Next

            Return False
        End Function

        '-----------------------------------------------------------------------------------------------------------------
        ' <summary>
        ' ノードの変更状況を表す状態を消去する
        ' </summary>
        ' <remarks></remarks>
        '-----------------------------------------------------------------------------------------------------------------
        Private Sub initDataStatus()
            ' Marks every part of every application in the edit list as crean; Load and
            ' writeApplication call this right after taking the snapshot, so only later edits show
            ' as changes.
            Dim i As Integer
            Dim j As Integer

            With appList
                For i = 0 To .Count - 1
                    With .Item(i)
                        .ServerSetting.DataStatus = DataStatusTypes.crean
                        For j = 0 To CType(.PanelFirstScreen, SetupChildScreen).Items.Count - 1
                            CType(.PanelFirstScreen, SetupChildScreen).Items.Item(j).DataStatus = DataStatusTypes.crean
                        Next
                        .FaxSetting.DataStatus = DataStatusTypes.crean
                        For j = 0 To .RightFaxNotifications.Count - 1
                            .RightFaxNotifications.Item(j).DataStatus = DataStatusTypes.crean
                        Next
                    End With
                Next
            End With

        End Sub

        '-----------------------------------------------------------------
        ' prtNode内及びprtNode自身の状態をチェック
        ' 入力：親ノード
        ' 出力：データステータス
        '-----------------------------------------------------------------
        Private Function chkNodeStatus(ByVal prtNode As System.Windows.Forms.TreeNode) As DataStateTypes
            ' Reads only the markers already in node text: an error marker anywhere below returns
            ' at once, and an update marker anywhere below is remembered. refreshNodeStatus uses
            ' this when the full check reports no update.
            Dim i As Integer
            Dim update As Boolean = False
            Dim ret As DataStateTypes

            Dim first As TreeNode = prtNode.FirstNode
            For i = 0 To prtNode.GetNodeCount(False) - 1
                If first.Text.IndexOf(errString) > 0 Then
                    '結果設定後、中断(またはループ終了)
                    Return DataStateTypes.ErrorDataExist
                End If
                If first.Text.IndexOf(updateString) > 0 Then
                    '変更を有するstatusを発見した場合、それを記録
                    update = True
                End If

                ' 配下にNodeが存在する場合には、配下のNode.Textに
                ' 更新状態についてのマーキングが行われているかを調査する
                If first.GetNodeCount(True) > 0 Then
                    ret = chkNodeStatus(first)
                    If ret = DataStateTypes.ErrorDataExist Then
                        Return DataStateTypes.ErrorDataExist
                    ElseIf ret = DataStateTypes.UpdateDataExist Then
                        update = True
                    End If
                End If
                '次のノードの取得
                first = first.NextNode
            Next

            '自身のNodeがアプリケーションNodeの場合にボタン欄、デフォルト設定の項
            'データ更新があるか否かをチェックする
            If IsNothing(prtNode.Parent) Then
                ' A node without a parent is a top-level node, the device root in setTreeView, so
                ' list-wide button name and default index changes count only at the root.
                If Not appList.ButtonName.Equals(initApplist.ButtonName) _
                    OrElse appList.DefaultIndex <> initApplist.DefaultIndex Then
                    'update=Trueに設定して継続実行
                    update = True
                End If
            End If

            If update Then
                '上位へ通知
                Return DataStateTypes.UpdateDataExist
            End If
            Return DataStateTypes.NoUpdateData

        End Function
#End Region
#Region "画面イベント"
        '------------------------------------------------------------------
        ' <summary>
        ' ロード時、ツリーを作成してデバイスのパネルを表示する
        ' </summary>
        '------------------------------------------------------------------
        Private Sub ApplicationView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' The order matters: markers are set before any node text is built, exItemList before
            ' setTreeView because createChildNodes uses it, and the tree before the snapshot,
            ' because building the tree merges extension items into the application screens.
            Me.myStyleKey = "ApplicationView"
            Me.restoreFormStyle()
            Me.DeviceInformation = devInf
            '更新・エラーの印
            updateString = " *"
            errString = " !"
            '拡張アイテムの一覧
            exItemList = getFunctionFactory().GetExtensionItems()
            'ツリーの作成（拡張アイテムの一覧もここで揃える）
            setTreeView()
            '初期アプリケーション一覧の保持
            setInitAppList()
            ' The snapshot is taken from appList, so clearing statuses after it leaves the two
            ' equal and the tree unmarked.
            initDataStatus()
            ' Selecting the root raises AfterSelect; with no panel shown yet, showSettingPanel
            ' shows the device panel without a commit or a status refresh.
            trvApplication_No.SelectedNode = trvApplication_No.Nodes(0)
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' 閉じる前に表示中のパネルのイベントを外す
        ' </summary>
        '------------------------------------------------------------------
        Private Sub ApplicationView_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
            ' contr is Nothing when no panel was ever shown, and then there are no handlers to
            ' detach.
            If Not contr Is Nothing Then
                removeEventHandlerFromPanel()
            End If
        End Sub

        ''' <summary>
        ''' Must detach exactly the four handlers that addEventHandlerToPanel attaches.
        ''' </summary>
        Private Sub removeEventHandlerFromPanel()
            RemoveHandler contr.AddedApplication, AddressOf appAddEvent
            RemoveHandler contr.ClearedApplication, AddressOf appClearEvent
            RemoveHandler contr.DateStateChanged, AddressOf changeDataState
            RemoveHandler contr.EditApplicationName, AddressOf editAppName
        End Sub

        Private Sub lklHelp_Acs_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklHelp_Acs.LinkClicked
            ' Opens help through the form's HelpProvider.
            showHelp(HelpProvider1)
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' ファイルに保存したアプリケーション一覧を読み込む（ファイル保存の逆）
        ' </summary>
        '------------------------------------------------------------------
        Private Sub mnuImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImport.Click
            ' A cancelled dialog or a file that fails to load (any exception) leaves the list
            ' unchanged; the Finally disposes the dialog on every path, including the early
            ' returns.
            Dim openFileDialog1 As New OpenFileDialog
            Dim list As ApplicationList
            With openFileDialog1
                .Filter = "(*.xml)|*.xml"
                .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                .CheckFileExists = True
            End With
            Try
                If openFileDialog1.ShowDialog(Me.Parent) <> DialogResult.OK Then
                    Return
                End If
                Try
                    list = CType(XmlSerializeUtility.Load(openFileDialog1.FileName, GetType(ApplicationList)), ApplicationList)
                Catch ex As Exception
                    ShowErrorMessage("Error.ImportFile", "")
                    Return
                End Try
                ' Reached only when the file loaded as an ApplicationList.
                importApplicationList(list)
            Finally
                openFileDialog1.Dispose()
                openFileDialog1 = Nothing
            End Try
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' 読み込んだアプリケーション一覧を各スロットに設定し、ツリーを作り直す
        ' </summary>
        '------------------------------------------------------------------
        Private Sub importApplicationList(ByVal list As ApplicationList)
            ' Commits the shown panel first, then replaces only the slots both lists have.
            ' Example: a file with 5 entries and a device with 8 slots replaces slots 0 to 4 and
            ' keeps 5 to 7; a file with 10 entries ignores the last two. The snapshot is not
            ' changed, so imported slots show as updates until written.
            Dim i As Integer
            'Commit
            contr.setEditAppData()
            For i = 0 To Math.Min(list.Count, appList.Count) - 1
                If list.Item(i).IsBlank Then
                    setDefaultAppData(list.Item(i))
                End If
                setAppToSlot(list.Item(i), i)
            Next
            ' The whole tree is rebuilt and the root selected inside rebuildTree, so the old panel
            ' is not committed over the imported data.
            rebuildTree(Sub()
                            setTreeView()
                            trvApplication_No.SelectedNode = trvApplication_No.Nodes(0)
                        End Sub)
        End Sub

        Private Sub trvApplication_No_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvApplication_No.AfterSelect
            ' Runs for every selection change, including selections made in code.
            showSettingPanel(e.Node)
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' ツリーを作成する
        ' </summary>
        '------------------------------------------------------------------
        Private Sub setTreeView()
            ' Every slot gets a node in slot order, so root child i is slot i, which appAddEvent
            ' and moveApplicationNode rely on. The root is tagged as the device with index 0.
            Dim i As Integer
            Dim appNode As TreeNode
            Dim root As New TreeNode(panel.SysName, 0, 0)
            root.Tag = setNodeInformation(root.Text, FunctionGroupType.Device, 0)
            For i = 0 To appList.Count - 1
                appNode = createAppNode(i)
                If Not appList(i).IsBlank Then
                    addAppNode(appNode, i)
                End If
                root.Nodes.Add(appNode)
            Next
            With trvApplication_No
                ' Clearing and re-adding inside BeginUpdate and EndUpdate repaints the tree once;
                ' the previous nodes are dropped.
                .BeginUpdate()
                .Nodes.Clear()
                .Nodes.Add(root)
                root.Expand()
                .EndUpdate()
            End With
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' 選択されたノードに対応するパネルを表示する
        ' </summary>
        '------------------------------------------------------------------
        Private Sub showSettingPanel(ByVal node As TreeNode)
            ' Commits and detaches the old panel (commit skipped during rebuildTree), builds a
            ' panel for the node type, hands it the snapshot and live application for the node's
            ' index, shows it, and only then disposes the old panel and refreshes the markers.
            Dim info As NodeInformation = CType(node.Tag, NodeInformation)
            Dim idx As Integer = info.ParentApplicationIndex
            Dim pack As New ApplicationDataPack
            Dim newPanel As SettingPanelBase = Nothing
            Dim oldPanel As SettingPanelBase = contr

            '表示中のパネルの内容を確定
            If Not oldPanel Is Nothing Then
                If Not isAddApp Then
                    oldPanel.setEditAppData()
                End If
                removeEventHandlerFromPanel()
            End If

            Select Case info.NodeType
                Case FunctionGroupType.Device
                    newPanel = New DeviceInformationPanel
                Case FunctionGroupType.Application
                    newPanel = New ApplicactionRootPanel
                Case FunctionGroupType.Server
                    newPanel = New ServerSettingPanel
                Case FunctionGroupType.Extension
                    newPanel = New ExtensionSettingPanel
                Case FunctionGroupType.Scan
                    newPanel = New ScanSetting.ScanSettingPanel
                    CType(newPanel, ScanSetting.ScanSettingPanel).ScanSettingData = appList(idx).FaxSetting
                Case FunctionGroupType.Notification
                    newPanel = New NotifySetting.NotificationSettingPanel
                    CType(newPanel, NotifySetting.NotificationSettingPanel).NotifySettingData = appList(idx).RightFaxNotifications
                Case FunctionGroupType.CoverSheetItem
                    newPanel = New CoverSheetTypeEditor
                Case Else
                    '拡張アイテムは値の種類で編集パネルを決める
                    Dim value As SetupItemTypeBase = CType(appList(idx).PanelFirstScreen, SetupChildScreen).Items(setItemIndex(info.NodeType)).Value
                    ' Checked in order; any value that is not select, date-time or number type
                    ' gets the string editor.
                    If TypeOf value Is SelectTypeItem Then
                        newPanel = New SelectTypeEditor
                    ElseIf TypeOf value Is DateTimeTypeItem Then
                        newPanel = New DateTimeTypeEditor
                    ElseIf TypeOf value Is NumberTypeItem Then
                        newPanel = New NumberTypeEditor
                    Else
                        newPanel = New StringTypeEditor
                    End If
            End Select

            ' The device root carries index 0, so its panel receives slot 0's snapshot and live
            ' data.
            pack.InitAppData = initApplist(idx)
            pack.EditAppData = appList(idx)
            With newPanel
                .ResourceManager = myResMan
                .ServerList = myServerList
                .ApplicationList = appList
                .ApplicationDataPack = pack
                .FunctionNodeInfo = info
                .InitDeviceButtonName = initApplist.ButtonName
                .InitDeviceDefaultIndex = initApplist.DefaultIndex
                .ExtensionElementList = exItemList
            End With
            ' contr must hold the new panel before addEventHandlerToPanel runs, since that method
            ' attaches to contr.
            contr = newPanel
            addEventHandlerToPanel()
            contr.Show(pnlAppView_No, Me)
            ' On the first selection there is no old panel, so no refresh runs until the selection
            ' changes again.
            If Not oldPanel Is Nothing Then
                oldPanel.Dispose()
                '確定した内容で変更状態を表示
                refreshNodeStatus()
            End If
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' アプリケーションのデータ状態を調べ、ツリーに印を付ける
        ' </summary>
        '------------------------------------------------------------------
        Private Sub refreshNodeStatus()
            ' Resets per-part statuses, walks the whole tree marking nodes, and if that walk
            ' reports no update, checks the root's text markers and the list-wide button and
            ' default settings; the root is marked with the result.
            Dim root As TreeNode = trvApplication_No.Nodes(0)
            Dim state As DataStateTypes
            appDataStatusReSet()
            state = appNodeStatusCheck(root)
            If state = DataStateTypes.NoUpdateData Then
                'ボタン名・デフォルトの変更
                state = chkNodeStatus(root)
            End If
            updateNodeTextState(root, state)
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' 選択されているアプリケーションのノードを返す
        ' </summary>
        '------------------------------------------------------------------
        Private Function getSelectedAppNode() As TreeNode
            ' Walks up from the selected node to the nearest Application node. Nothing selected,
            ' or the root selected, gives Nothing: clear, move and name edits then do nothing, and
            ' add falls back to the first blank slot.
            Dim node As TreeNode = trvApplication_No.SelectedNode
            Do While Not node Is Nothing
                If CType(node.Tag, NodeInformation).NodeType = FunctionGroupType.Application Then
                    Return node
                End If
                node = node.Parent
            Loop
            Return Nothing
        End Function

        '------------------------------------------------------------------
        ' <summary>
        ' ノードのテキストにデータ状態の印を付ける
        ' </summary>
        '------------------------------------------------------------------
        Private Sub updateNodeTextState(ByVal node As TreeNode, ByVal state As DataStateTypes)
            ' Text is rebuilt from the stored NodeText (for an application, its number and current
            ' name) plus at most one marker, so markers never pile up. Example: slot index 2 named
            ' Scan with an error becomes "03 Scan" followed by the error marker. The node is
            ' written only when the text differs.
            Dim info As NodeInformation = CType(node.Tag, NodeInformation)
            Dim text As String = info.NodeText
            If info.NodeType = FunctionGroupType.Application Then
                text = (info.ParentApplicationIndex + 1).ToString("00") & " " & appList(info.ParentApplicationIndex).Name
            End If
            Select Case state
                Case DataStateTypes.ErrorDataExist
                    text = text & errString
                Case DataStateTypes.UpdateDataExist
                    text = text & updateString
            End Select
            info.NodeStatus = state
            If Not node.Text.Equals(text) Then
                node.Text = text
            End If
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' パネル、またはツリーからのデータ状態の変更
        ' </summary>
        '------------------------------------------------------------------
        Private Sub changeDataState(ByVal sender As Object, ByVal e As DateStateChangedEventArgs)
            ' A TreeNode sender comes from appNodeStatusCheck and only marks that node; any other
            ' sender is a panel that committed values, which needs a full refresh.
            If TypeOf sender Is TreeNode Then
                updateNodeTextState(CType(sender, TreeNode), e.DataStatus)
            Else
                'パネルで値が確定された
                refreshNodeStatus()
            End If
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' アプリケーション名の変更をノードに反映する
        ' </summary>
        '------------------------------------------------------------------
        Private Sub editAppName(ByVal sender As Object, ByVal e As EditApplicationNameEventArgs)
            ' The new name goes into the application at the node's index, and the node is redrawn
            ' with its stored status so its marker stays.
            Dim node As TreeNode = getSelectedAppNode()
            If node Is Nothing Then
                Return
            End If
            Dim info As NodeInformation = CType(node.Tag, NodeInformation)
            appList(info.ParentApplicationIndex).Name = e.ApplicationName
            updateNodeTextState(node, info.NodeStatus)
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' アプリケーションウィザードで空きスロットにアプリケーションを追加する
        ' </summary>
        '------------------------------------------------------------------
        Private Sub appAddEvent(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Uses the selected slot if it is blank, otherwise the first blank slot. Example: slot
            ' 3 selected and filled, slots 5 and 6 blank: the wizard fills slot 5. With no blank
            ' slot nothing happens.
            Dim i As Integer
            Dim idx As Integer = -1
            Dim node As TreeNode = getSelectedAppNode()
            Dim wizard As ApplicationWizardBase
            Dim newApp As Mosel.PanelApplications.ApplicationInformation

            '選択中のスロットが空ならそこへ、それ以外は最初の空きスロットへ追加
            If Not node Is Nothing AndAlso appList(CType(node.Tag, NodeInformation).ParentApplicationIndex).IsBlank Then
                idx = CType(node.Tag, NodeInformation).ParentApplicationIndex
            Else
                For i = 0 To appList.Count - 1
                    If appList(i).IsBlank Then
                        idx = i
                        Exit For
                    End If
                Next
            End If
            If idx < 0 Then
                Return
            End If

            'Commit
            contr.setEditAppData()

            ' The wizard gets the slot position and the slot's current InitIndex; a cancelled
            ' wizard or one without a new application changes nothing, and the Finally disposes it
            ' either way.
            wizard = New ApplicationWizardBase
            Try
                With wizard
                    .ResourceManager = myResMan
                    .ServerList = myServerList
                    .ExtensionElementList = exItemList
                    .TargetIndexPack = New ApplicationIndexPack
                    .TargetIndexPack.ApplicationIndex = idx
                    .TargetIndexPack.NowIndex = idx
                    .TargetIndexPack.InitIndex = appList(idx).InitIndex
                End With
                If wizard.ShowDialog(Me) <> DialogResult.OK OrElse wizard.NewApplication Is Nothing Then
                    Return
                End If
                newApp = wizard.NewApplication
            Finally
                wizard.Dispose()
                wizard = Nothing
            End Try

            newApp.IsBlank = False
            setAppToSlot(newApp, idx)

            'ノードの作り直し
            node = trvApplication_No.Nodes(0).Nodes(idx)
            ' The existing slot node is kept and given the new text, tag and children, so the same
            ' node object can be selected afterwards. addAppNode also merges the extension items
            ' into the new application's screen.
            Dim newNode As TreeNode = createAppNode(idx)
            node.Nodes.Clear()
            node.Text = newNode.Text
            node.Tag = newNode.Tag
            addAppNode(node, idx)
            rebuildTree(Sub() selectAppNode(node))
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' 選択されているアプリケーションを確認の上クリアする
        ' </summary>
        '------------------------------------------------------------------
        Private Sub appClearEvent(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Does nothing when no application node is selected, when the slot is already blank,
            ' or when the user does not answer Yes.
            Dim node As TreeNode = getSelectedAppNode()
            Dim idx As Integer
            Dim blank As Mosel.PanelApplications.ApplicationInformation
            If node Is Nothing Then
                Return
            End If
            idx = CType(node.Tag, NodeInformation).ParentApplicationIndex
            If appList(idx).IsBlank Then
                Return
            End If
            If ShowQuestionMessage("Question.Delete", "") <> DialogResult.Yes Then
                Return
            End If

            ' A fresh blank application with default data takes the slot, keeping the slot's
            ' InitIndex through setAppToSlot; clearAppNode then removes its children and retitles
            ' the existing node.
            blank = New Mosel.PanelApplications.ApplicationInformation
            blank.IsBlank = True
            setDefaultAppData(blank)
            setAppToSlot(blank, idx)

            rebuildTree(Sub()
                            clearAppNode(node, idx)
                            selectAppNode(node)
                        End Sub)
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' アプリケーションをスロットに置き、スロットのインデックスを引き継ぐ
        ' </summary>
        '------------------------------------------------------------------
        Private Sub setAppToSlot(ByVal app As Mosel.PanelApplications.ApplicationInformation, ByVal idx As Integer)
            ' The incoming application takes the slot position as Index and NowIndex and inherits
            ' InitIndex from the application it replaces, so its link to the snapshot entry is
            ' kept.
            With app
                .Index = idx
                .NowIndex = idx
                .InitIndex = appList(idx).InitIndex
            End With
            appList(idx) = app
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' ツリーを作り直す間は表示中のパネルを確定せず、終わったらノードの状態を更新する
        ' </summary>
        '------------------------------------------------------------------
        Private Sub rebuildTree(ByVal change As Action)
            ' The Finally clears the flag even if the change throws, and markers are recomputed
            ' only after the change completes.
            isAddApp = True
            Try
                change()
            Finally
                isAddApp = False
            End Try
            refreshNodeStatus()
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' 作り直したアプリケーションのノードを選択する（選択済みならパネルを表示し直す）
        ' </summary>
        '------------------------------------------------------------------
        Private Sub selectAppNode(ByVal node As TreeNode)
            ' Selecting the node that is already selected raises no AfterSelect, so the panel is
            ' shown directly in that case to pick up the rebuilt slot.
            If trvApplication_No.SelectedNode Is node Then
                showSettingPanel(node)
            Else
                trvApplication_No.SelectedNode = node
            End If
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' 選択されているアプリケーションを1つ上(下)のスロットへ移動する
        ' </summary>
        '------------------------------------------------------------------
        Private Sub moveApplicationNode(ByVal isUp As Boolean)
            ' Refuses to move slot 0 up or the last slot down. The panel is committed, the
            ' application is taken out and reinserted one place away, positions are renumbered,
            ' and the tree is rebuilt with the moved application selected.
            Dim node As TreeNode = getSelectedAppNode()
            Dim idx As Integer
            Dim newIdx As Integer
            Dim target As Mosel.PanelApplications.ApplicationInformation
            If node Is Nothing Then
                Return
            End If
            idx = CType(node.Tag, NodeInformation).ParentApplicationIndex
            If (isUp AndAlso idx <= 0) OrElse (Not isUp AndAlso idx >= appList.Count - 1) Then
                Return
            End If

            'Commit
            contr.setEditAppData()

            target = appList(idx)
            appList.RemoveAt(idx)
            If isUp Then
                newIdx = processingApplicationUp(idx, target, initApplist(idx))
            Else
                newIdx = processingApplicationDown(idx, target, initApplist(idx))
            End If
            setApplicationListIndex(appList)

            rebuildTree(Sub()
                            setTreeView()
                            trvApplication_No.SelectedNode = trvApplication_No.Nodes(0).Nodes(newIdx)
                        End Sub)
        End Sub

        '------------------------------------------------------------------
        ' <summary>
        ' アプリケーション一覧を検査してデバイスへ書込む
        ' </summary>
        '------------------------------------------------------------------
        Private Sub writeApplication()
            'アプリケーションが1つも無い
            If Not isExistApplicationInApplist(appList) Then
                ' Refuses when every slot is blank, then when an application has too many
                ' extension items; the device is written only after both checks pass.
                ShowErrorMessage("Error.NoApplication", "")
                Return
            End If
            '拡張アイテム数の上限
            If isOverExtensionItemCountInAppList(appList) Then
                Return
            End If

            ' The wait cursor is restored in the Finally whether the save succeeds, fails or
            ' throws.
            Me.Cursor = Cursors.WaitCursor
            Try
                If Not saveApplicationToDevice() Then
                    Return
                End If
            Finally
                Me.Cursor = Cursors.Default
            End Try

            '書込んだ内容を初期状態とする
            refreshApplicationIndex(appList)
            ' After a successful write the written list becomes the new baseline: indices
            ' including InitIndex are renumbered, a new snapshot is taken, part statuses are
            ' cleared and the markers are recomputed against it.
            setInitAppList()
            initDataStatus()
            refreshNodeStatus()
        End Sub
#End Region
#End Region
    End Class
End Namespace
