Namespace View
    Partial Class ApplicationView
        Inherits DRADEVIO.SetupTool.View.ApplicationViewBase

#Region "Windows フォーム デザイナで生成されたコード "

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

        Friend WithEvents mnuApplicationSetting As System.Windows.Forms.MainMenu
        Friend WithEvents mnuLine1 As System.Windows.Forms.MenuItem
        Friend WithEvents imgApplicationSetting As System.Windows.Forms.ImageList
        Friend WithEvents mnuLine2 As System.Windows.Forms.MenuItem
        Friend WithEvents btnClose_Acs As System.Windows.Forms.Button
        Friend WithEvents pnlBottom_No As System.Windows.Forms.Panel
        Friend WithEvents btnWrite_AcsD As System.Windows.Forms.Button
        Friend WithEvents pnlLeft_No As System.Windows.Forms.Panel
        Friend WithEvents lblAppTree_Acs As System.Windows.Forms.Label
        Friend WithEvents pnlFill_No As System.Windows.Forms.Panel
        Friend WithEvents pnlAppView_No As System.Windows.Forms.Panel
        Friend WithEvents splApplicationSetting_No As System.Windows.Forms.Splitter
        Friend WithEvents ttpApplicationSetting As System.Windows.Forms.ToolTip
        Friend WithEvents lklHelp_Acs As System.Windows.Forms.LinkLabel
        'メニュー
        Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
        Friend WithEvents mnuSaveFile As System.Windows.Forms.MenuItem
        Friend WithEvents mnuWrite As System.Windows.Forms.MenuItem
        Friend WithEvents mnuImport As System.Windows.Forms.MenuItem
        Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
        Friend WithEvents mnuApp As System.Windows.Forms.MenuItem
        Friend WithEvents mnuAdd As System.Windows.Forms.MenuItem
        Friend WithEvents mnuOrder As System.Windows.Forms.MenuItem
        Friend WithEvents mnuUp As System.Windows.Forms.MenuItem
        Friend WithEvents mnuDown As System.Windows.Forms.MenuItem
        Friend WithEvents mnuClear As System.Windows.Forms.MenuItem
        Friend WithEvents imgTree As System.Windows.Forms.ImageList
        Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
        '
        'NOTE: 以下のプロシージャは Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更できます。  
        'コード エディタを使って変更しないでください。
        '
        Public WithEvents trvApplication_No As System.Windows.Forms.TreeView
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ApplicationView))
            Me.mnuApplicationSetting = New System.Windows.Forms.MainMenu
            Me.mnuFile = New System.Windows.Forms.MenuItem
            Me.mnuSaveFile = New System.Windows.Forms.MenuItem
            Me.mnuWrite = New System.Windows.Forms.MenuItem
            Me.mnuLine1 = New System.Windows.Forms.MenuItem
            Me.mnuImport = New System.Windows.Forms.MenuItem
            Me.mnuLine2 = New System.Windows.Forms.MenuItem
            Me.mnuClose = New System.Windows.Forms.MenuItem
            Me.mnuApp = New System.Windows.Forms.MenuItem
            Me.mnuAdd = New System.Windows.Forms.MenuItem
            Me.mnuOrder = New System.Windows.Forms.MenuItem
            Me.mnuUp = New System.Windows.Forms.MenuItem
            Me.mnuDown = New System.Windows.Forms.MenuItem
            Me.mnuClear = New System.Windows.Forms.MenuItem
            Me.pnlBottom_No = New System.Windows.Forms.Panel
            Me.lklHelp_Acs = New System.Windows.Forms.LinkLabel
            Me.btnClose_Acs = New System.Windows.Forms.Button
            Me.imgApplicationSetting = New System.Windows.Forms.ImageList(Me.components)
            Me.btnWrite_AcsD = New System.Windows.Forms.Button
            Me.pnlLeft_No = New System.Windows.Forms.Panel
            Me.trvApplication_No = New System.Windows.Forms.TreeView
            Me.imgTree = New System.Windows.Forms.ImageList(Me.components)
            Me.lblAppTree_Acs = New System.Windows.Forms.Label
            Me.splApplicationSetting_No = New System.Windows.Forms.Splitter
            Me.pnlFill_No = New System.Windows.Forms.Panel
            Me.pnlAppView_No = New System.Windows.Forms.Panel
            Me.ttpApplicationSetting = New System.Windows.Forms.ToolTip(Me.components)
            Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
            Me.pnlBottom_No.SuspendLayout()
            Me.pnlLeft_No.SuspendLayout()
            Me.pnlFill_No.SuspendLayout()
            Me.SuspendLayout()
            '
            'mnuApplicationSetting
            '
            Me.mnuApplicationSetting.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuApp})
            '
            'mnuFile
            '
            Me.mnuFile.Index = 0
            Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSaveFile, Me.mnuWrite, Me.mnuLine1, Me.mnuImport, Me.mnuLine2, Me.mnuClose})
            Me.mnuFile.MergeType = System.Windows.Forms.MenuMerge.MergeItems
            Me.mnuFile.Text = "mnuFile"
            '
            'mnuSaveFile
            '
            Me.mnuSaveFile.Index = 0
            Me.mnuSaveFile.Text = "mnuSaveFile"
            '
            'mnuWrite
            '
            Me.mnuWrite.Index = 1
            Me.mnuWrite.Text = "mnuWrite"
            '
            'mnuLine1
            '
            Me.mnuLine1.Index = 2
            Me.mnuLine1.Text = "mnuLine1"
            '
            'mnuImport
            '
            Me.mnuImport.Index = 3
            Me.mnuImport.Text = "mnuImport"
            '
            'mnuLine2
            '
            Me.mnuLine2.Index = 4
            Me.mnuLine2.Text = "mnuLine2"
            '
            'mnuClose
            '
            Me.mnuClose.Index = 5
            Me.mnuClose.Text = "mnuClose"
            '
            'mnuApp
            '
            Me.mnuApp.Index = 1
            Me.mnuApp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAdd, Me.mnuOrder, Me.mnuClear})
            Me.mnuApp.Text = "mnuApp"
            '
            'mnuAdd
            '
            Me.mnuAdd.Index = 0
            Me.mnuAdd.Text = "mnuAdd"
            '
            'mnuOrder
            '
            Me.mnuOrder.Index = 1
            Me.mnuOrder.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUp, Me.mnuDown})
            Me.mnuOrder.Text = "mnuOrder"
            '
            'mnuUp
            '
            Me.mnuUp.Index = 0
            Me.mnuUp.Text = "mnuUp"
            '
            'mnuDown
            '
            Me.mnuDown.Index = 1
            Me.mnuDown.Text = "mnuDown"
            '
            'mnuClear
            '
            Me.mnuClear.Index = 2
            Me.mnuClear.Text = "mnuClear"
            '
            'pnlBottom_No
            '
            Me.pnlBottom_No.Controls.Add(Me.lklHelp_Acs)
            Me.pnlBottom_No.Controls.Add(Me.btnClose_Acs)
            Me.pnlBottom_No.Controls.Add(Me.btnWrite_AcsD)
            Me.pnlBottom_No.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.pnlBottom_No.Location = New System.Drawing.Point(0, 369)
            Me.pnlBottom_No.Name = "pnlBottom_No"
            Me.pnlBottom_No.Size = New System.Drawing.Size(592, 44)
            Me.pnlBottom_No.TabIndex = 3
            '
            'lklHelp_Acs
            '
            Me.lklHelp_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.lklHelp_Acs.Location = New System.Drawing.Point(12, 16)
            Me.lklHelp_Acs.Name = "lklHelp_Acs"
            Me.lklHelp_Acs.Size = New System.Drawing.Size(64, 16)
            Me.lklHelp_Acs.TabIndex = 2
            Me.lklHelp_Acs.TabStop = True
            Me.lklHelp_Acs.Text = "ヘルプ"
            '
            'btnClose_Acs
            '
            Me.btnClose_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btnClose_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.btnClose_Acs.ImageIndex = 2
            Me.btnClose_Acs.ImageList = Me.imgApplicationSetting
            Me.btnClose_Acs.Location = New System.Drawing.Point(476, 12)
            Me.btnClose_Acs.Name = "btnClose_Acs"
            Me.btnClose_Acs.Size = New System.Drawing.Size(108, 28)
            Me.btnClose_Acs.TabIndex = 1
            Me.btnClose_Acs.Text = "閉じる"
            '
            'imgApplicationSetting
            '
            Me.imgApplicationSetting.ImageSize = New System.Drawing.Size(16, 16)
            Me.imgApplicationSetting.ImageStream = CType(resources.GetObject("imgApplicationSetting.ImageStream"), System.Windows.Forms.ImageListStreamer)
            Me.imgApplicationSetting.TransparentColor = System.Drawing.Color.Transparent
            '
            'btnWrite_AcsD
            '
            Me.btnWrite_AcsD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btnWrite_AcsD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.btnWrite_AcsD.ImageIndex = 1
            Me.btnWrite_AcsD.ImageList = Me.imgApplicationSetting
            Me.btnWrite_AcsD.Location = New System.Drawing.Point(356, 12)
            Me.btnWrite_AcsD.Name = "btnWrite_AcsD"
            Me.btnWrite_AcsD.Size = New System.Drawing.Size(108, 28)
            Me.btnWrite_AcsD.TabIndex = 0
            Me.btnWrite_AcsD.Text = "書込み"
            '
            'pnlLeft_No
            '
            Me.pnlLeft_No.Controls.Add(Me.trvApplication_No)
            Me.pnlLeft_No.Controls.Add(Me.lblAppTree_Acs)
            Me.pnlLeft_No.Dock = System.Windows.Forms.DockStyle.Left
            Me.pnlLeft_No.Location = New System.Drawing.Point(0, 0)
            Me.pnlLeft_No.Name = "pnlLeft_No"
            Me.pnlLeft_No.Size = New System.Drawing.Size(172, 369)
            Me.pnlLeft_No.TabIndex = 0
            '
            'trvApplication_No
            '
            Me.trvApplication_No.Dock = System.Windows.Forms.DockStyle.Fill
            Me.trvApplication_No.HideSelection = False
            Me.trvApplication_No.ImageList = Me.imgTree
            Me.trvApplication_No.Location = New System.Drawing.Point(0, 20)
            Me.trvApplication_No.Name = "trvApplication_No"
            Me.trvApplication_No.Size = New System.Drawing.Size(172, 349)
            Me.trvApplication_No.TabIndex = 1
            '
            'imgTree
            '
            Me.imgTree.ImageSize = New System.Drawing.Size(16, 16)
            Me.imgTree.ImageStream = CType(resources.GetObject("imgTree.ImageStream"), System.Windows.Forms.ImageListStreamer)
            Me.imgTree.TransparentColor = System.Drawing.Color.Transparent
            '
            'lblAppTree_Acs
            '
            Me.lblAppTree_Acs.Dock = System.Windows.Forms.DockStyle.Top
            Me.lblAppTree_Acs.Location = New System.Drawing.Point(0, 0)
            Me.lblAppTree_Acs.Name = "lblAppTree_Acs"
            Me.lblAppTree_Acs.Size = New System.Drawing.Size(172, 20)
            Me.lblAppTree_Acs.TabIndex = 0
            Me.lblAppTree_Acs.Text = "アプリケーション"
            Me.lblAppTree_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'splApplicationSetting_No
            '
            Me.splApplicationSetting_No.Location = New System.Drawing.Point(172, 0)
            Me.splApplicationSetting_No.MinExtra = 400
            Me.splApplicationSetting_No.MinSize = 150
            Me.splApplicationSetting_No.Name = "splApplicationSetting_No"
            Me.splApplicationSetting_No.Size = New System.Drawing.Size(4, 369)
            Me.splApplicationSetting_No.TabIndex = 0
            Me.splApplicationSetting_No.TabStop = False
            '
            'pnlFill_No
            '
            Me.pnlFill_No.Controls.Add(Me.pnlAppView_No)
            Me.pnlFill_No.Dock = System.Windows.Forms.DockStyle.Fill
            Me.pnlFill_No.Location = New System.Drawing.Point(176, 0)
            Me.pnlFill_No.Name = "pnlFill_No"
            Me.pnlFill_No.Size = New System.Drawing.Size(416, 369)
            Me.pnlFill_No.TabIndex = 2
            '
            'pnlAppView_No
            '
            Me.pnlAppView_No.Dock = System.Windows.Forms.DockStyle.Fill
            Me.pnlAppView_No.Location = New System.Drawing.Point(0, 0)
            Me.pnlAppView_No.Name = "pnlAppView_No"
            Me.pnlAppView_No.Size = New System.Drawing.Size(416, 369)
            Me.pnlAppView_No.TabIndex = 0
            '
            'HelpProvider1
            '
            Me.HelpProvider1.HelpNamespace = "Help\MFPSetupRF.chm"
            '
            'ApplicationView
            '
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
            Me.ClientSize = New System.Drawing.Size(592, 413)
            Me.Controls.Add(Me.pnlFill_No)
            Me.Controls.Add(Me.splApplicationSetting_No)
            Me.Controls.Add(Me.pnlLeft_No)
            Me.Controls.Add(Me.pnlBottom_No)
            Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_AddApplication.html")
            Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Menu = Me.mnuApplicationSetting
            Me.Name = "ApplicationView"
            Me.HelpProvider1.SetShowHelp(Me, True)
            Me.Text = "ApplicationView"
            Me.pnlBottom_No.ResumeLayout(False)
            Me.pnlLeft_No.ResumeLayout(False)
            Me.pnlFill_No.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

#End Region

    End Class
End Namespace
