' Lets the user tick the device folders whose logs are to be handled, server by server. The load
' handler builds a tree with one root node and one child per server in myServerList order, so a
' child's Index is also its server's index and the ServerIndex stored on each folder. Selecting a
' server node reads the folder names under that server's NIF directory over FTP the first time,
' adds them to the shared myFolderList, and lists them with check boxes. Ticking an item writes
' IsSelected on the folder object itself, so ticks survive reselection, and CanMoveNext refuses to
' advance while nothing is ticked.
Imports DRADEVIO.SetupTool.RightFax
Imports DRADEVIO.Framework.Utilities

Namespace View.Wizard.LogManagementWizard
Public Class SelectDevicePanel

    ''' <summary>LogManagementファイル名</summary>
    Private Const FILE_LOGMANAGEMENT As String = "Logmanagement.log"

    ''' <summary>Node.LogManagement</summary>
    Private Const NODE_LOG_MANAGEMENT As String = "Node.LogManagement"

    ''' <summary> ソーター </summary>
    Private sorter As ListViewItemComparer

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
    End Sub

    '------------------------------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' ロード時処理: a root node with one node per server, in server list order, so a node's
    ''' Index is its server's index. Servers whose folders were read before (the wizard came back
    ''' to this page) are not read again.
    ''' </summary>
    Private Sub SelectDevicePanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim root As TreeNode
        Dim node As TreeNode
        Dim counter As Integer = 0

        ' myFolderList is kept when it already exists, so folders read on an earlier visit to this
        ' page stay available.
        If myFolderList Is Nothing Then
            myFolderList = New DeviceFolderList
        End If
        lvwDevice_No.CheckBoxes = True
        myOwner.SetPanelColumnResource(lvwDevice_No, getClassFullPath())

        ' The root's caption comes from the resource key formed from the class path plus
        ' ".Node.LogManagement", with image 0.
        root = New TreeNode(myResMan.GetString(getClassFullPath() & "." & NODE_LOG_MANAGEMENT), 0, 0)
        ' The root's Tag is not a ServerNodeInformation, so selecting the root only clears the
        ' list in the AfterSelect handler.
        root.Tag = New LogManagementNodeInformation(True, SetupTool.LogManagement.LogManagementNodeTypes.LogManagementNode, myServerList)
        For counter = 0 To myServerList.Count - 1
            node = New TreeNode(myServerList(counter).ServerName, 1, 1)
            ' HasLogData starts True only when myFolderList already holds folders for this server
            ' index, so getLogManagementData does not read that server again.
            node.Tag = New ServerNodeInformation(getExistDeviceFolderList(counter).Count > 0, SetupTool.LogManagement.LogManagementNodeTypes.ServerNode, Nothing)
            root.Nodes.Add(node)
        Next
        trvLogManagement_No.Nodes.Add(root)
        root.Expand()
    End Sub

    ''' <summary>
    ''' A selected server node lists its device folders, read over FTP the first time.
    ''' </summary>
    Private Sub trvLogManagement_No_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trvLogManagement_No.AfterSelect
        Dim folders As DeviceFolderList
        Dim dev As SetupTool.Device.DeviceId
        Dim item As ListViewItem
        Dim counter As Integer = 0

        ' The list is cleared first, so selecting the root or a failed read leaves the list empty.
        lvwDevice_No.Items.Clear()
        If Not TypeOf e.Node.Tag Is ServerNodeInformation Then
            Return
        End If

        ' The Finally block restores the cursor even when the Return inside the Try is taken.
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not getLogManagementData(e.Node) Then
                Return
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try

        ' DeviceList was just rebuilt by getLogManagementData for this node.
        folders = CType(e.Node.Tag, ServerNodeInformation).DeviceList
        For counter = 0 To folders.Count - 1
            ' A folder is named after its device's address; a folder of no registered device
            ' shows the address only.
            dev = getDeviceInformationInSetupTool(folders(counter).DeviceFolderName)
            ' The first column has no text and only shows image 2 and the check box.
            item = New ListViewItem("", 2)
            item.SubItems.Add(dev.RegistName)
            item.SubItems.Add(dev.SysName)
            item.SubItems.Add(folders(counter).DeviceFolderName)
            item.SubItems.Add(dev.ProductName)
            ' The check box is restored from the stored flag, so earlier ticks reappear when a
            ' server is selected again.
            item.Checked = folders(counter).IsSelected
            ' The Tag holds the same folder object that is in myFolderList, which lets the
            ' ItemCheck handler change the shared data.
            item.Tag = folders(counter)
            lvwDevice_No.Items.Add(item)
        Next
    End Sub

    Private Sub lvwDevice_No_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles lvwDevice_No.ItemCheck
        ' ItemCheck is raised before the check state changes, so the new state is read from
        ' e.NewValue and not from the item.
        CType(lvwDevice_No.Items(e.Index).Tag, DeviceFolderData).IsSelected = (e.NewValue = CheckState.Checked)
    End Sub

    ''' <summary>
    ''' 次パネルに遷移可能かを確認します。
    ''' </summary>
    ''' <returns>次パネルへの遷移可否</returns>
    ''' <remarks></remarks>
    Public Overrides Function CanMoveNext() As CanMoveResult

        Dim selectedFolderList As DeviceFolderList = createSelectedLogList()


        '選択されたデバイスがない場合はエラーを返す
        If selectedFolderList.Count = 0 Then
            ' With no folder ticked, the wizard stays on this page and shows the message with this
            ' id.
            Dim ret As New CanMoveResult
            With ret
                .CanMoveNext = False
                .ErrorMessageId = "Error.NoSelectedDevice"   '//「一覧からデバイスを選択してください」
            End With
            Return ret

        End If

        ' At least one folder is ticked, so a default result is returned.
        Return New CanMoveResult


    End Function

    ''' <summary>
    ''' ダウンロードしたファイルの一覧をフォルダリストに登録する
    ''' </summary>
    ''' <param name="fileList"></param>
    ''' <param name="index"></param>
    ''' <remarks></remarks>
    Private Sub addDownloadedFileToMyList(ByVal fileList() As String, ByVal index As Integer)
        ' Each name becomes a new DeviceFolderData that carries the server index. For example,
        ' names read for server index 1 get ServerIndex 1, so getExistDeviceFolderList(1) finds
        ' them. Names are appended without a duplicate check. The HasLogData flag is what keeps a
        ' server from being read twice.
        Dim counter As Integer = 0
        Dim tempData As DeviceFolderData

        '最大数分終了ループ
        For counter = 0 To fileList.GetUpperBound(0) - 1
            'データ作成
            tempData = New DeviceFolderData
            tempData.DeviceFolderName = fileList(counter)
            tempData.ServerIndex = index

            'リストに登録
            myFolderList.Add(tempData)
        Next
    End Sub

    '------------------------------------------------------------------------------------------------------------------------




#Region "データ取得処理"

    ''' <summary>
    ''' 破棄時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SelectDevicePanel_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Drops the reference to the list sorter when the panel is disposed.
        sorter = Nothing
    End Sub


    ''' <summary>
    ''' ファイルの一覧を取得する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function connectRightFaxServer(ByVal targetNode As TreeNode) As Boolean

        Dim rightFaxClient As RightFaxClient = Nothing
        Dim counter As Integer = 0
        Dim fileList() As String

        Try
            ' The node's Index selects the server, because nodes were added in server list order.
            rightFaxClient = New RightFaxClient(myServerList.Item(targetNode.Index))

            'ログインしてディレクトリを変更する
            With rightFaxClient

                'ログイン
                .Login()

                'NIFディレクトリに変更する
                .ChangeDirectory("NIF")

                'ftp処理をバイナリ処理に変更する
                .SetBinaryMode(True)

            End With

            'サーバに所属するファイルの一覧を取得する
            fileList = rightFaxClient.GetFileList("")

            'Folder名のみの一覧を取得し、新しいユーザー一覧に登録する
            addDownloadedFileToMyList(fileList, targetNode.Index)

            ' The folder names listed in NIF are now in myFolderList with this server's index.
            Return True

        Catch ex1 As SeverConnectException
            ' A connection failure and any other failure show different messages. Both return
            ' False, so HasLogData stays False and the next selection of the node tries again.
            myOwner.ShowErrorMessage("Error.ConnectServer", "")

            Return False
        Catch ex2 As System.Exception
            myOwner.ShowErrorMessage("Error.RightFaxServer", "")

            Return False
        Finally

            '後処理
            If rightFaxClient.IsConnected Then
                ' The connection is closed on success and on failure alike.
                rightFaxClient.CloseConnection()

            End If

        End Try

    End Function

    ''' <summary>
    ''' Filters myFolderList by server index into a new list that holds the same folder objects. The
    ''' list is empty for a server that has not been read yet.
    ''' </summary>
    Private Function getExistDeviceFolderList(ByVal index As Integer) As DeviceFolderList

        Dim tempList As New DeviceFolderList
        Dim counter As Integer = 0

        '全部分回し、所属しているデータがあればデータをコピー
        For counter = 0 To myFolderList.Count - 1
            If myFolderList.Item(counter).ServerIndex = index Then
                tempList.Add(myFolderList.Item(counter))
            End If
        Next

        Return tempList

    End Function


    ''' <summary>
    ''' ログデータを取得する
    ''' </summary>
    ''' <param name="targetNode"></param>
    ''' <remarks></remarks>
    Private Function getLogManagementData(ByVal targetNode As TreeNode) As Boolean
        'データを取得するフラグ
        Dim treeNodeInfo As ServerNodeInformation = CType(targetNode.Tag, ServerNodeInformation)

        'データを取得してそのサーバに所属するフォルダのリストを作成
        If Not treeNodeInfo.HasLogData Then

            'データを取得
            If Not connectRightFaxServer(targetNode) Then
                ' The read failed and its message was already shown. HasLogData is left False so
                ' that a later selection retries.
                Return False

            End If

            'データの状態を更新
            treeNodeInfo.HasLogData = True

        End If

        ''リストを作成し、既に登録されているデータを追加する
        CType(targetNode.Tag, ServerNodeInformation).DeviceList = getExistDeviceFolderList(targetNode.Index)

        ' DeviceList is rebuilt from myFolderList on every selection, so it always reflects the
        ' shared list.
        Return True
    End Function


#End Region

End Class
End Namespace
