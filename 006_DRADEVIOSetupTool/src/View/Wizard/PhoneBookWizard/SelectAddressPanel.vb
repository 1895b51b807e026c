' Lets the user pick phonebook entries from one or more RightFax servers. A server's phonebook is
' fetched only when its node is first expanded: Rightfax.sif is downloaded, deserialized, tagged
' with the server's index and added to mySifList. Its users are then shown as group and user
' nodes. Selecting a group or user node lists the phonebook entries of those users, each with a
' checkbox. Checking writes straight into the entry's IsSelected, so selections stay in the shared
' data across tree changes and pages. Next is refused while no address is selected.
Imports System.Xml.Serialization

Namespace View.Wizard.PhoneBookWizard
    Partial Public Class SelectAddressPanel
        Inherits PhonebookPanelBase

#Region "定数宣言"
        ''' <summary>
        ''' Suffix appended to the class path to form the resource key of the root node's caption.
        ''' </summary>
        Private Const NODE_PHONE_BOOK As String = "Node.Phonebook"
        Private Const FILE_PHONE_BOOK As String = "Phonebook.log"
#End Region

#Region "フィールド一覧"

#End Region

#Region "コンストラクタ一覧"
        Public Sub New()

            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            ' InitializeComponent() 呼び出しの後で初期化を追加します。
            AddHandler trvServerList_No.AfterSelect, AddressOf trvServerList_No_AfterSelect
            ' Hooked here rather than with Handles; each check change is written back to the
            ' phonebook entry itself.
            AddHandler lvwAddressList_No.ItemCheck, AddressOf lvwAddressList_No_ItemCheck

        End Sub
#End Region

#Region "メソッド一覧"

#Region "チェック処理"

#End Region

#Region "初期化処理"

        ''' <summary>
        ''' The tree is built on Load, after the wizard has set the server list and address data.
        ''' </summary>
        Private Sub SelectAddressPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            initTreeView()
        End Sub

        ''' <summary>
        ''' A root node with one node per server, in server list order, so a node's Index is its
        ''' server's index. A server whose phonebook was read before (the wizard came back to this
        ''' page) shows its groups again; any other gets an empty child, so that it can be
        ''' expanded, which reads its phonebook.
        ''' </summary>
        Private Sub initTreeView()
            Dim root As System.Windows.Forms.TreeNode
            Dim node As System.Windows.Forms.TreeNode
            Dim isRead As Boolean
            Dim n As Integer = 0

            ' With no data handed in, an empty collection is used, so every server starts unread.
            If mySifList Is Nothing Then
                mySifList = New RightFaxLibrary.Sif.SifCollection
            End If
            lvwAddressList_No.CheckBoxes = True
            myOwner.SetPanelColumnResource(lvwAddressList_No, getClassFullPath())

            root = New System.Windows.Forms.TreeNode(myResMan.GetString(getClassFullPath() & "." & NODE_PHONE_BOOK), 0, 0)
            root.Tag = New PhonebookNodeInformation(True, PhoneBook.PhonebookNodeTypes.PhonebookNode, myServerList)
            trvServerList_No.Nodes.Add(root)
            ' Example: with three servers and SIFs for ServerIndex 0 and 2 already held, nodes 0
            ' and 2 get their groups at once, and node 1 gets a placeholder.
            For n = 0 To myServerList.Count - 1
                node = New System.Windows.Forms.TreeNode(myServerList(n).ServerName, 1, 1)
                node.Tag = New ServerNodeInformation(False, PhoneBook.PhonebookNodeTypes.ServerNode, Nothing)
                root.Nodes.Add(node)
                isRead = False
                For Each sif As RightFaxLibrary.Sif.SIFType In mySifList
                    isRead = isRead OrElse sif.ServerIndex = n
                Next
                If isRead Then
                    createTargetAddressNode(node)
                Else
                    ' An empty child makes the node expandable; BeforeExpand then downloads the
                    ' phonebook and createTargetAddressNode clears this child.
                    node.Nodes.Add(New System.Windows.Forms.TreeNode)
                End If
            Next
            root.Expand()
        End Sub
#End Region

#Region "オーバーライドメソッド一覧"

        Public Overrides Function CanMoveNext() As CanMoveResult
            'チェックボックスにチェックがあるか調べる
            Dim adds As New RightFaxLibrary.Sif.AddressCollection

            ' Returns a default CanMoveResult only if createSelectedAddressList added at least one
            ' address; otherwise it returns the Error.NoSelectedAddress message id.
            createSelectedAddressList(adds)
            If adds.Count = 0 Then
                Return New CanMoveResult With {.CanMoveNext = False, .ErrorMessageId = "Error.NoSelectedAddress"}
            End If

            Return New CanMoveResult
        End Function


#End Region

#Region "プライベートメソッド一覧"
        ''' <summary>
        ''' Returns True only after the SIF has been downloaded, deserialized and added to
        ''' mySifList. On any failure it shows an error message and returns False with mySifList
        ''' unchanged.
        ''' </summary>
        Private Function connectRightFaxServer(ByVal index As Integer) As Boolean
            Dim sifType As RightFaxLibrary.Sif.SIFType = Nothing
            Dim fax As RightFax.RightFaxClient = Nothing
            Try
                'Rightfax.sif を取得
                fax = New RightFax.RightFaxClient(myServerList(index))
                With fax
                    .Login()
                    .ChangeDirectory("SIF")
                    .SetBinaryMode(True)
                    ' The same local path is used for every server, and the file is deleted once
                    ' it has been loaded.
                    .DownloadFile("Rightfax.sif", getSystemDataPath("Rightfax.sif"))
                End With
                '   -deserialize
                sifType = DirectCast(Framework.Utilities.XmlSerializeUtility.Load(getSystemDataPath("Rightfax.sif"), GetType(RightFaxLibrary.Sif.SIFType)), RightFaxLibrary.Sif.SIFType)
                '   -add info
                sifType.ServerIndex = index
                mySifList.Add(sifType)
                '   -rm rightfax.sif
                IO.File.Delete(getSystemDataPath("Rightfax.sif"))
            Catch ex As RightFax.SeverConnectException
                ' A connection failure gets its own message; any other error, including a failed
                ' download or deserialization, gets the generic RightFax message.
                myOwner.ShowErrorMessage("Error.ConnectServer", "")
                Return False
            Catch ex As Exception
                myOwner.ShowErrorMessage("Error.RightFaxServer", "")
                Return False
            Finally
                If fax.IsConnected Then
                    fax.CloseConnection()
                End If
            End Try

            Return True
        End Function

        ''' <summary>
        ''' Groups the users of the server's SIF by GroupID. Example: users A and C in group 1 and B
        ''' in group 2 give {1: [A, C], 2: [B]}. If the same index was loaded twice, the last match
        ''' wins. An empty UserList (upper bound -1) gives an empty table. Hashtable order, not file
        ''' order, decides the order in which groups are shown.
        ''' </summary>
        Private Function createGroupList(ByVal index As Integer) As Hashtable
            Dim n As Integer = 0
            Dim groupTable As New Hashtable
            Dim userList As RightFaxLibrary.Sif.UserCollection = Nothing
            Dim sifTarget As RightFaxLibrary.Sif.SIFType = Nothing
            '　SIFデータの特定
            For n = 0 To mySifList.Count - 1
                If mySifList(n).ServerIndex = index Then
                    sifTarget = mySifList(n)
                End If
            Next
            'アクセスし易いようにグループ毎にデータを登録（ハッシュテーブル）に格納する。
            For n = 0 To sifTarget.UserList.GetUpperBound(0)
                If (groupTable.Contains(sifTarget.UserList(n).GroupID)) Then
                    userList = DirectCast(groupTable(sifTarget.UserList(n).GroupID), RightFaxLibrary.Sif.UserCollection)
                    userList.Add(sifTarget.UserList(n))
                Else
                    userList = New RightFaxLibrary.Sif.UserCollection
                    userList.Add(sifTarget.UserList(n))
                    groupTable.Add(sifTarget.UserList(n).GroupID, userList)
                End If
            Next
            Return groupTable
        End Function

        ''' <summary>
        ''' node.Index is used as the server index, which holds because server nodes are the root's
        ''' children in server list order.
        ''' </summary>
        Private Sub createTargetAddressNode(ByVal node As System.Windows.Forms.TreeNode)
            Dim groupList As Hashtable
            Dim groupNode As System.Windows.Forms.TreeNode
            Dim n As Integer = 0
            'アドレス帳ノードをクリア
            node.Nodes.Clear()
            groupList = createGroupList(node.Index)

            'グループデータノード生成
            For Each group As Object In groupList.Keys
                '  -アイコンを設定
                groupNode = New System.Windows.Forms.TreeNode(group.ToString, 2, 2)
                Dim users As RightFaxLibrary.Sif.UserCollection = DirectCast(groupList(group), RightFaxLibrary.Sif.UserCollection)
                '   -タグ設定
                groupNode.Tag = New GroupNodeInformation(True, PhoneBook.PhonebookNodeTypes.GroupNode, users)
                createUserNode(groupNode, users) 'アドレスノードを生成
                '   -サーバノードのタグ設定
                DirectCast(node.Tag, ServerNodeInformation).GroupList = groupList
                DirectCast(node.Tag, ServerNodeInformation).HasPhonebookData = True
                node.Nodes.Add(groupNode)    'アドレス帳データノードを登録
            Next

        End Sub

        ''' <summary>
        ''' Each user node holds its user, which AfterSelect lists on its own.
        ''' </summary>
        Private Sub createUserNode(ByVal node As System.Windows.Forms.TreeNode, ByVal userList As RightFaxLibrary.Sif.UserCollection)
            Dim n As Integer = 0
            For n = 0 To userList.Count - 1
                Dim treeNode As New System.Windows.Forms.TreeNode(userList(n).Name, 3, 3)
                treeNode.Tag = New UserNodeInformation(True, PhoneBook.PhonebookNodeTypes.UserNode, userList(n))
                node.Nodes.Add(treeNode)
            Next
        End Sub

        ''' <summary>
        ''' On failure the node is left untouched, placeholder included, so the user can expand it
        ''' again and retry.
        ''' </summary>
        Private Function getPhonebookData(ByVal node As System.Windows.Forms.TreeNode) As Boolean

            'RightFax SIF 取得・登録
            If Not connectRightFaxServer(node.Index) Then Return False

            '各ノード生成
            createTargetAddressNode(node)

            Return True
        End Function

#End Region

#Region "イベントハンドラ"
        ''' -------------------------------------------------------------------------
        ''' <summary>
        '''     親となるウィンドウのデータを取得する。
        ''' </summary>
        ''' <param name="e">イベント情報</param>
        ''' -------------------------------------------------------------------------
        Protected Overrides Sub OnParentChanged(ByVal e As System.EventArgs)
            Dim form As System.Windows.Forms.Control
            form = Me.Parent
        End Sub

        Private Sub trvServerList_No_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvServerList_No.BeforeExpand
            Dim tmpServerNodeInformation As ServerNodeInformationBase = DirectCast(e.Node.Tag, ServerNodeInformationBase)
            ' Only an unread server node fetches data; group and user nodes, and servers already
            ' read, expand normally.
            If Not tmpServerNodeInformation.HasPhonebookData Then
                Select Case tmpServerNodeInformation.NodeType
                    Case PhoneBook.PhonebookNodeTypes.ServerNode

                        Try
                            Me.Cursor = Cursors.WaitCursor
                            ' Cancelling keeps a failed server collapsed, so it shows no empty
                            ' content.
                            If Not getPhonebookData(CType(e.Node, System.Windows.Forms.TreeNode)) Then
                                e.Cancel = True
                            End If
                        Finally
                            ' Restored in Finally, so the wait cursor never stays after a failed
                            ' download.
                            Me.Cursor = Cursors.Default
                        End Try
                End Select
            End If
        End Sub

#End Region

        ''' <summary>
        ''' A group node lists the phonebook entries of its users, a user node the user's own.
        ''' </summary>
        Private Sub trvServerList_No_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
            Dim users As New RightFaxLibrary.Sif.UserCollection
            Dim item As System.Windows.Forms.ListViewItem
            Dim n As Integer = 0

            ' Any other node, such as the root or a server, leaves the list empty.
            lvwAddressList_No.Items.Clear()
            If TypeOf e.Node.Tag Is GroupNodeInformation Then
                ' A group's collection from its tag is used as it is, so the group lists all its
                ' users' entries.
                users = DirectCast(e.Node.Tag, GroupNodeInformation).UserList
            ElseIf TypeOf e.Node.Tag Is UserNodeInformation Then
                users.Add(DirectCast(e.Node.Tag, UserNodeInformation).User)
            End If

            For Each user As RightFaxLibrary.Sif.UserPhonebookType In users
                For n = 0 To user.PhoneBook.GetUpperBound(0)
                    ' The first column carries only the icon; ID, type, address and name follow as
                    ' sub-items in the column order set by SetPanelColumnResource.
                    item = New System.Windows.Forms.ListViewItem("", 4)
                    item.SubItems.Add(user.PhoneBook(n).ID)
                    item.SubItems.Add(user.PhoneBook(n).Type.ToString)
                    item.SubItems.Add(user.PhoneBook(n).Address)
                    item.SubItems.Add(user.PhoneBook(n).Name)
                    ' The check mark is restored from the entry, so earlier selections show again
                    ' when a node is reselected.
                    item.Checked = user.PhoneBook(n).IsSelected
                    ' Items.Count taken before the Add equals the row index the item is about to
                    ' get.
                    item.Tag = New AddressListItemInformation(user.PhoneBook(n), lvwAddressList_No.Items.Count)
                    lvwAddressList_No.Items.Add(item)
                Next
            Next
        End Sub

        Private Sub lvwAddressList_No_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
            ' ItemCheck fires before the item's Checked changes, so NewValue gives the state being
            ' applied.
            DirectCast(lvwAddressList_No.Items(e.Index).Tag, AddressListItemInformation).Address.IsSelected = (e.NewValue = CheckState.Checked)
        End Sub

#Region "その他"

#End Region

#End Region

    End Class
End Namespace
