Namespace View.Server
Partial Class ServerListView
    Inherits DRADEVIO.SetupTool.View.Server.ServerListViewBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                RemoveHandler Application.Idle, AddressOf myIdle
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnAdd_AcsD As System.Windows.Forms.Button
    Friend WithEvents btnDelete_Acs As System.Windows.Forms.Button
    Friend WithEvents btnEdit_AcsD As System.Windows.Forms.Button
    Friend WithEvents imgServer As System.Windows.Forms.ImageList
    Friend WithEvents ttpServer As System.Windows.Forms.ToolTip
    Friend WithEvents ctmServer As System.Windows.Forms.ContextMenu
    Friend WithEvents ctmAdd As System.Windows.Forms.MenuItem
    Friend WithEvents ctmEdit As System.Windows.Forms.MenuItem
    Friend WithEvents ctmDelete As System.Windows.Forms.MenuItem
    Friend WithEvents ctmLine1 As System.Windows.Forms.MenuItem

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ServerListView))
        Me.btnAdd_AcsD = New System.Windows.Forms.Button
        Me.imgServer = New System.Windows.Forms.ImageList(Me.components)
        Me.btnDelete_Acs = New System.Windows.Forms.Button
        Me.btnEdit_AcsD = New System.Windows.Forms.Button
        Me.ttpServer = New System.Windows.Forms.ToolTip(Me.components)
        Me.ctmServer = New System.Windows.Forms.ContextMenu
        Me.ctmAdd = New System.Windows.Forms.MenuItem
        Me.ctmEdit = New System.Windows.Forms.MenuItem
        Me.ctmLine1 = New System.Windows.Forms.MenuItem
        Me.ctmDelete = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'lvwServerList_No
        '
        Me.lvwServerList_No.ContextMenu = Me.ctmServer
        Me.lvwServerList_No.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        '
        'lklHelp_Acs
        '
        Me.lklHelp_Acs.TabIndex = 6
        '
        'btnClose_Acs
        '
        Me.btnClose_Acs.TabIndex = 5
        '
        'btnAdd_AcsD
        '
        Me.btnAdd_AcsD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd_AcsD.ImageIndex = 1
        Me.btnAdd_AcsD.ImageList = Me.imgServer
        Me.btnAdd_AcsD.Location = New System.Drawing.Point(432, 28)
        Me.btnAdd_AcsD.Name = "btnAdd_AcsD"
        Me.btnAdd_AcsD.Size = New System.Drawing.Size(156, 35)
        Me.btnAdd_AcsD.TabIndex = 2
        Me.btnAdd_AcsD.Text = "追加"
        '
        'imgServer
        '
        Me.imgServer.ImageStream = CType(resources.GetObject("imgServer.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgServer.TransparentColor = System.Drawing.Color.Transparent
        Me.imgServer.Images.SetKeyName(0, "")
        Me.imgServer.Images.SetKeyName(1, "")
        Me.imgServer.Images.SetKeyName(2, "")
        Me.imgServer.Images.SetKeyName(3, "")
        '
        'btnDelete_Acs
        '
        Me.btnDelete_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete_Acs.ImageIndex = 3
        Me.btnDelete_Acs.ImageList = Me.imgServer
        Me.btnDelete_Acs.Location = New System.Drawing.Point(432, 181)
        Me.btnDelete_Acs.Name = "btnDelete_Acs"
        Me.btnDelete_Acs.Size = New System.Drawing.Size(156, 35)
        Me.btnDelete_Acs.TabIndex = 4
        Me.btnDelete_Acs.Text = "削除"
        '
        'btnEdit_AcsD
        '
        Me.btnEdit_AcsD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEdit_AcsD.ImageIndex = 2
        Me.btnEdit_AcsD.ImageList = Me.imgServer
        Me.btnEdit_AcsD.Location = New System.Drawing.Point(432, 138)
        Me.btnEdit_AcsD.Name = "btnEdit_AcsD"
        Me.btnEdit_AcsD.Size = New System.Drawing.Size(156, 35)
        Me.btnEdit_AcsD.TabIndex = 3
        Me.btnEdit_AcsD.Text = "編集"
        '
        'ctmServer
        '
        Me.ctmServer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctmAdd, Me.ctmEdit, Me.ctmLine1, Me.ctmDelete})
        '
        'ctmAdd
        '
        Me.ctmAdd.Index = 0
        Me.ctmAdd.Text = "ctmAdd"
        '
        'ctmEdit
        '
        Me.ctmEdit.Index = 1
        Me.ctmEdit.Text = "ctmEdit"
        '
        'ctmLine1
        '
        Me.ctmLine1.Index = 2
        Me.ctmLine1.Text = "ctmLine1"
        '
        'ctmDelete
        '
        Me.ctmDelete.Index = 3
        Me.ctmDelete.Text = "ctmDelete"
        '
        'ServerListView
        '
        Me.ClientSize = New System.Drawing.Size(594, 415)
        Me.Controls.Add(Me.btnDelete_Acs)
        Me.Controls.Add(Me.btnEdit_AcsD)
        Me.Controls.Add(Me.btnAdd_AcsD)
        Me.Name = "ServerListView"
        Me.Controls.SetChildIndex(Me.btnAdd_AcsD, 0)
        Me.Controls.SetChildIndex(Me.btnEdit_AcsD, 0)
        Me.Controls.SetChildIndex(Me.btnDelete_Acs, 0)
        Me.Controls.SetChildIndex(Me.lblServerList_Acs, 0)
        Me.Controls.SetChildIndex(Me.lvwServerList_No, 0)
        Me.Controls.SetChildIndex(Me.lklHelp_Acs, 0)
        Me.Controls.SetChildIndex(Me.btnClose_Acs, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
