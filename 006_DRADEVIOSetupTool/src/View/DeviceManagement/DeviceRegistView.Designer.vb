Namespace View.DeviceManagement
Partial Class DeviceRegistView
    Inherits BaseForm

    'Form は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lvwDeviceList_No As System.Windows.Forms.ListView
    Friend WithEvents col0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnDelete_Acs As System.Windows.Forms.Button
    Friend WithEvents btnEdit_AcsD As System.Windows.Forms.Button
    Friend WithEvents btnSearch_AcsD As System.Windows.Forms.Button
    Friend WithEvents imgRegist As System.Windows.Forms.ImageList
    Friend WithEvents ttpRegist As System.Windows.Forms.ToolTip
    Friend WithEvents btnClose_Acs As System.Windows.Forms.Button
    Friend WithEvents lblDeviceList_Acs As System.Windows.Forms.Label
    Friend WithEvents lklHelp_Acs As System.Windows.Forms.LinkLabel
    Friend WithEvents btnIp_AcsD As System.Windows.Forms.Button
    Friend WithEvents col3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctmRegist As System.Windows.Forms.ContextMenu
    Friend WithEvents ctmLine1 As System.Windows.Forms.MenuItem
    Friend WithEvents ctmEdit As System.Windows.Forms.MenuItem
    Friend WithEvents ctmDelete As System.Windows.Forms.MenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeviceRegistView))
        Me.lblDeviceList_Acs = New System.Windows.Forms.Label
        Me.lvwDeviceList_No = New System.Windows.Forms.ListView
        Me.col0 = New System.Windows.Forms.ColumnHeader
        Me.col1 = New System.Windows.Forms.ColumnHeader
        Me.col2 = New System.Windows.Forms.ColumnHeader
        Me.col3 = New System.Windows.Forms.ColumnHeader
        Me.ctmRegist = New System.Windows.Forms.ContextMenu
        Me.ctmEdit = New System.Windows.Forms.MenuItem
        Me.ctmLine1 = New System.Windows.Forms.MenuItem
        Me.ctmDelete = New System.Windows.Forms.MenuItem
        Me.imgRegist = New System.Windows.Forms.ImageList(Me.components)
        Me.lklHelp_Acs = New System.Windows.Forms.LinkLabel
        Me.btnDelete_Acs = New System.Windows.Forms.Button
        Me.btnEdit_AcsD = New System.Windows.Forms.Button
        Me.btnSearch_AcsD = New System.Windows.Forms.Button
        Me.ttpRegist = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnClose_Acs = New System.Windows.Forms.Button
        Me.btnIp_AcsD = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'lblDeviceList_Acs
        '
        Me.lblDeviceList_Acs.Location = New System.Drawing.Point(6, 8)
        Me.lblDeviceList_Acs.Name = "lblDeviceList_Acs"
        Me.lblDeviceList_Acs.Size = New System.Drawing.Size(274, 16)
        Me.lblDeviceList_Acs.TabIndex = 0
        Me.lblDeviceList_Acs.Text = "デバイスリスト"
        Me.lblDeviceList_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvwDeviceList_No
        '
        Me.lvwDeviceList_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwDeviceList_No.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col0, Me.col1, Me.col2, Me.col3})
        Me.lvwDeviceList_No.ContextMenu = Me.ctmRegist
        Me.lvwDeviceList_No.FullRowSelect = True
        Me.lvwDeviceList_No.GridLines = True
        Me.lvwDeviceList_No.HideSelection = False
        Me.lvwDeviceList_No.Location = New System.Drawing.Point(5, 27)
        Me.lvwDeviceList_No.Name = "lvwDeviceList_No"
        Me.lvwDeviceList_No.Size = New System.Drawing.Size(395, 345)
        Me.lvwDeviceList_No.SmallImageList = Me.imgRegist
        Me.lvwDeviceList_No.TabIndex = 1
        Me.lvwDeviceList_No.UseCompatibleStateImageBehavior = False
        Me.lvwDeviceList_No.View = System.Windows.Forms.View.Details
        '
        'col0
        '
        Me.col0.Text = "アドレス"
        Me.col0.Width = 105
        '
        'col1
        '
        Me.col1.Text = "Model Name"
        Me.col1.Width = 131
        '
        'col2
        '
        Me.col2.Text = "登録名"
        Me.col2.Width = 120
        '
        'col3
        '
        Me.col3.Text = "Nick Name"
        Me.col3.Width = 144
        '
        'ctmRegist
        '
        Me.ctmRegist.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctmEdit, Me.ctmLine1, Me.ctmDelete})
        '
        'ctmEdit
        '
        Me.ctmEdit.Index = 0
        Me.ctmEdit.Text = "ctmEdit"
        '
        'ctmLine1
        '
        Me.ctmLine1.Index = 1
        Me.ctmLine1.Text = "ctmLine1"
        '
        'ctmDelete
        '
        Me.ctmDelete.Index = 2
        Me.ctmDelete.Text = "ctmDelete"
        '
        'imgRegist
        '
        Me.imgRegist.ImageStream = CType(resources.GetObject("imgRegist.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgRegist.TransparentColor = System.Drawing.Color.Transparent
        Me.imgRegist.Images.SetKeyName(0, "")
        Me.imgRegist.Images.SetKeyName(1, "")
        '
        'lklHelp_Acs
        '
        Me.lklHelp_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lklHelp_Acs.Location = New System.Drawing.Point(12, 392)
        Me.lklHelp_Acs.Name = "lklHelp_Acs"
        Me.lklHelp_Acs.Size = New System.Drawing.Size(76, 16)
        Me.lklHelp_Acs.TabIndex = 7
        Me.lklHelp_Acs.TabStop = True
        Me.lklHelp_Acs.Text = "Help"
        Me.lklHelp_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDelete_Acs
        '
        Me.btnDelete_Acs.Image = CType(resources.GetObject("btnDelete_Acs.Image"), System.Drawing.Image)
        Me.btnDelete_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete_Acs.Location = New System.Drawing.Point(408, 190)
        Me.btnDelete_Acs.Name = "btnDelete_Acs"
        Me.btnDelete_Acs.Size = New System.Drawing.Size(180, 38)
        Me.btnDelete_Acs.TabIndex = 5
        Me.btnDelete_Acs.Text = "削除"
        '
        'btnEdit_AcsD
        '
        Me.btnEdit_AcsD.Image = CType(resources.GetObject("btnEdit_AcsD.Image"), System.Drawing.Image)
        Me.btnEdit_AcsD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEdit_AcsD.Location = New System.Drawing.Point(408, 144)
        Me.btnEdit_AcsD.Name = "btnEdit_AcsD"
        Me.btnEdit_AcsD.Size = New System.Drawing.Size(180, 38)
        Me.btnEdit_AcsD.TabIndex = 4
        Me.btnEdit_AcsD.Text = "編集"
        '
        'btnSearch_AcsD
        '
        Me.btnSearch_AcsD.Location = New System.Drawing.Point(408, 28)
        Me.btnSearch_AcsD.Name = "btnSearch_AcsD"
        Me.btnSearch_AcsD.Size = New System.Drawing.Size(180, 38)
        Me.btnSearch_AcsD.TabIndex = 2
        Me.btnSearch_AcsD.Text = "検索"
        '
        'btnClose_Acs
        '
        Me.btnClose_Acs.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose_Acs.Location = New System.Drawing.Point(480, 386)
        Me.btnClose_Acs.Name = "btnClose_Acs"
        Me.btnClose_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnClose_Acs.TabIndex = 6
        Me.btnClose_Acs.Text = "閉じる"
        '
        'btnIp_AcsD
        '
        Me.btnIp_AcsD.Location = New System.Drawing.Point(408, 74)
        Me.btnIp_AcsD.Name = "btnIp_AcsD"
        Me.btnIp_AcsD.Size = New System.Drawing.Size(180, 38)
        Me.btnIp_AcsD.TabIndex = 3
        Me.btnIp_AcsD.Text = "IPを指定して検索"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Help\MFPSetupRF.chm"
        '
        'DeviceRegistView
        '
        Me.CancelButton = Me.btnClose_Acs
        Me.ClientSize = New System.Drawing.Size(594, 415)
        Me.Controls.Add(Me.btnIp_AcsD)
        Me.Controls.Add(Me.btnClose_Acs)
        Me.Controls.Add(Me.btnDelete_Acs)
        Me.Controls.Add(Me.btnEdit_AcsD)
        Me.Controls.Add(Me.btnSearch_AcsD)
        Me.Controls.Add(Me.lklHelp_Acs)
        Me.Controls.Add(Me.lvwDeviceList_No)
        Me.Controls.Add(Me.lblDeviceList_Acs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_devSearch.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeviceRegistView"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
