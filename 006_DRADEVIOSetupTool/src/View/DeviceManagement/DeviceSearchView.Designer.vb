Namespace View.DeviceManagement
Partial Class DeviceSearchView
#Region "Windows フォーム デザイナで生成されたコード "

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            RemoveHandler Application.Idle, AddressOf myIdle
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeviceSearchView))
        Me.btnOk_Acs = New System.Windows.Forms.Button
        Me.btnCancel_Acs = New System.Windows.Forms.Button
        Me.lklHelp_Acs = New System.Windows.Forms.LinkLabel
        Me.ttpSearch = New System.Windows.Forms.ToolTip(Me.components)
        Me.lvwSearchedDevice_No = New System.Windows.Forms.ListView
        Me.col0 = New System.Windows.Forms.ColumnHeader
        Me.col1 = New System.Windows.Forms.ColumnHeader
        Me.col2 = New System.Windows.Forms.ColumnHeader
        Me.col3 = New System.Windows.Forms.ColumnHeader
        Me.imgSearch = New System.Windows.Forms.ImageList(Me.components)
        Me.lblSearchedList_Acs = New System.Windows.Forms.Label
        Me.btnResearch_Acs = New System.Windows.Forms.Button
        Me.btnIpRange_AcsD = New System.Windows.Forms.Button
        Me.btnSelect_Acs = New System.Windows.Forms.Button
        Me.btnRelease_Acs = New System.Windows.Forms.Button
        Me.tmrSearch = New System.Windows.Forms.Timer(Me.components)
        Me.lblTimeout_Acs = New System.Windows.Forms.Label
        Me.cmbTimeout_No = New System.Windows.Forms.ComboBox
        Me.lblSecond = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.lblCount = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnOk_Acs
        '
        Me.btnOk_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk_Acs.Enabled = False
        Me.btnOk_Acs.Location = New System.Drawing.Point(351, 386)
        Me.btnOk_Acs.Name = "btnOk_Acs"
        Me.btnOk_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnOk_Acs.TabIndex = 9
        Me.btnOk_Acs.Text = "オーケー"
        '
        'btnCancel_Acs
        '
        Me.btnCancel_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel_Acs.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel_Acs.Location = New System.Drawing.Point(480, 386)
        Me.btnCancel_Acs.Name = "btnCancel_Acs"
        Me.btnCancel_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel_Acs.TabIndex = 10
        Me.btnCancel_Acs.Text = "キャンセル"
        '
        'lklHelp_Acs
        '
        Me.lklHelp_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lklHelp_Acs.Location = New System.Drawing.Point(12, 390)
        Me.lklHelp_Acs.Name = "lklHelp_Acs"
        Me.lklHelp_Acs.Size = New System.Drawing.Size(72, 16)
        Me.lklHelp_Acs.TabIndex = 11
        Me.lklHelp_Acs.TabStop = True
        Me.lklHelp_Acs.Text = "Help"
        Me.lklHelp_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvwSearchedDevice_No
        '
        Me.lvwSearchedDevice_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSearchedDevice_No.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col0, Me.col1, Me.col2, Me.col3})
        Me.lvwSearchedDevice_No.FullRowSelect = True
        Me.lvwSearchedDevice_No.GridLines = True
        Me.lvwSearchedDevice_No.HideSelection = False
        Me.lvwSearchedDevice_No.Location = New System.Drawing.Point(5, 27)
        Me.lvwSearchedDevice_No.Name = "lvwSearchedDevice_No"
        Me.lvwSearchedDevice_No.Size = New System.Drawing.Size(419, 345)
        Me.lvwSearchedDevice_No.SmallImageList = Me.imgSearch
        Me.lvwSearchedDevice_No.TabIndex = 1
        Me.lvwSearchedDevice_No.UseCompatibleStateImageBehavior = False
        Me.lvwSearchedDevice_No.View = System.Windows.Forms.View.Details
        '
        'col0
        '
        Me.col0.Text = "選択"
        Me.col0.Width = 72
        '
        'col1
        '
        Me.col1.Text = "アドレス"
        Me.col1.Width = 105
        '
        'col2
        '
        Me.col2.Text = "モデル"
        Me.col2.Width = 111
        '
        'col3
        '
        Me.col3.Text = "ニックネーム"
        Me.col3.Width = 118
        '
        'imgSearch
        '
        Me.imgSearch.ImageStream = CType(resources.GetObject("imgSearch.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSearch.TransparentColor = System.Drawing.Color.Transparent
        Me.imgSearch.Images.SetKeyName(0, "")
        '
        'lblSearchedList_Acs
        '
        Me.lblSearchedList_Acs.Location = New System.Drawing.Point(6, 8)
        Me.lblSearchedList_Acs.Name = "lblSearchedList_Acs"
        Me.lblSearchedList_Acs.Size = New System.Drawing.Size(274, 16)
        Me.lblSearchedList_Acs.TabIndex = 0
        Me.lblSearchedList_Acs.Text = "デバイスリスト"
        Me.lblSearchedList_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnResearch_Acs
        '
        Me.btnResearch_Acs.Location = New System.Drawing.Point(432, 28)
        Me.btnResearch_Acs.Name = "btnResearch_Acs"
        Me.btnResearch_Acs.Size = New System.Drawing.Size(156, 35)
        Me.btnResearch_Acs.TabIndex = 2
        Me.btnResearch_Acs.Text = "再検索"
        '
        'btnIpRange_AcsD
        '
        Me.btnIpRange_AcsD.Location = New System.Drawing.Point(432, 71)
        Me.btnIpRange_AcsD.Name = "btnIpRange_AcsD"
        Me.btnIpRange_AcsD.Size = New System.Drawing.Size(156, 37)
        Me.btnIpRange_AcsD.TabIndex = 3
        Me.btnIpRange_AcsD.Text = "検索範囲設定"
        '
        'btnSelect_Acs
        '
        Me.btnSelect_Acs.Image = CType(resources.GetObject("btnSelect_Acs.Image"), System.Drawing.Image)
        Me.btnSelect_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelect_Acs.Location = New System.Drawing.Point(432, 141)
        Me.btnSelect_Acs.Name = "btnSelect_Acs"
        Me.btnSelect_Acs.Size = New System.Drawing.Size(156, 35)
        Me.btnSelect_Acs.TabIndex = 4
        Me.btnSelect_Acs.Text = "選択"
        '
        'btnRelease_Acs
        '
        Me.btnRelease_Acs.Image = CType(resources.GetObject("btnRelease_Acs.Image"), System.Drawing.Image)
        Me.btnRelease_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRelease_Acs.Location = New System.Drawing.Point(432, 184)
        Me.btnRelease_Acs.Name = "btnRelease_Acs"
        Me.btnRelease_Acs.Size = New System.Drawing.Size(156, 35)
        Me.btnRelease_Acs.TabIndex = 5
        Me.btnRelease_Acs.Text = "選択解除"
        '
        'tmrSearch
        '
        Me.tmrSearch.Interval = 500
        '
        'lblTimeout_Acs
        '
        Me.lblTimeout_Acs.Location = New System.Drawing.Point(432, 238)
        Me.lblTimeout_Acs.Name = "lblTimeout_Acs"
        Me.lblTimeout_Acs.Size = New System.Drawing.Size(156, 16)
        Me.lblTimeout_Acs.TabIndex = 6
        Me.lblTimeout_Acs.Text = "タイムアウト"
        Me.lblTimeout_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTimeout_No
        '
        Me.cmbTimeout_No.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTimeout_No.Location = New System.Drawing.Point(432, 266)
        Me.cmbTimeout_No.Name = "cmbTimeout_No"
        Me.cmbTimeout_No.Size = New System.Drawing.Size(48, 20)
        Me.cmbTimeout_No.TabIndex = 7
        '
        'lblSecond
        '
        Me.lblSecond.Location = New System.Drawing.Point(484, 270)
        Me.lblSecond.Name = "lblSecond"
        Me.lblSecond.Size = New System.Drawing.Size(104, 20)
        Me.lblSecond.TabIndex = 8
        Me.lblSecond.Text = "秒"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = HELP_PATH
        '
        'lblCount
        '
        Me.lblCount.Location = New System.Drawing.Point(436, 304)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(100, 23)
        Me.lblCount.TabIndex = 12
        Me.lblCount.Text = "件数表示"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DeviceSearchView
        '
        Me.AcceptButton = Me.btnOk_Acs
        Me.CancelButton = Me.btnCancel_Acs
        Me.ClientSize = New System.Drawing.Size(594, 415)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lblSecond)
        Me.Controls.Add(Me.cmbTimeout_No)
        Me.Controls.Add(Me.lblTimeout_Acs)
        Me.Controls.Add(Me.btnRelease_Acs)
        Me.Controls.Add(Me.btnSelect_Acs)
        Me.Controls.Add(Me.btnIpRange_AcsD)
        Me.Controls.Add(Me.btnResearch_Acs)
        Me.Controls.Add(Me.lvwSearchedDevice_No)
        Me.Controls.Add(Me.lblSearchedList_Acs)
        Me.Controls.Add(Me.lklHelp_Acs)
        Me.Controls.Add(Me.btnCancel_Acs)
        Me.Controls.Add(Me.btnOk_Acs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_devSearch.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeviceSearchView"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOk_Acs As System.Windows.Forms.Button
    Friend WithEvents btnCancel_Acs As System.Windows.Forms.Button
    Friend WithEvents ttpSearch As System.Windows.Forms.ToolTip
    Friend WithEvents btnResearch_Acs As System.Windows.Forms.Button
    Friend WithEvents btnIpRange_AcsD As System.Windows.Forms.Button
    Friend WithEvents btnSelect_Acs As System.Windows.Forms.Button
    Friend WithEvents btnRelease_Acs As System.Windows.Forms.Button
    Friend WithEvents lvwSearchedDevice_No As System.Windows.Forms.ListView
    Friend WithEvents lblSearchedList_Acs As System.Windows.Forms.Label
    Friend WithEvents lklHelp_Acs As System.Windows.Forms.LinkLabel
    Friend WithEvents tmrSearch As System.Windows.Forms.Timer
    Friend WithEvents imgSearch As System.Windows.Forms.ImageList
    Friend WithEvents lblTimeout_Acs As System.Windows.Forms.Label
    Friend WithEvents cmbTimeout_No As System.Windows.Forms.ComboBox
    Friend WithEvents lblSecond As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents col0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col3 As System.Windows.Forms.ColumnHeader

#End Region

End Class
End Namespace
