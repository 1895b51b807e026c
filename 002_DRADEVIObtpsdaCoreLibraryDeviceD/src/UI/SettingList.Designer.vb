Namespace UI

    Partial Class SettingList
        Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで必要です。"

        Public Sub New()
            InitializeComponent()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更できます。  
        'コード エディタを使って変更しないでください。
        Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
        Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
        Friend WithEvents btnClose_Acs As System.Windows.Forms.Button
        Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
        Friend WithEvents RightPanel As System.Windows.Forms.Panel
        Friend WithEvents lblTopDiscription_Acs As System.Windows.Forms.Label
        Friend WithEvents btnNew_AcsD As System.Windows.Forms.Button
        Friend WithEvents btnEdit_AcsD As System.Windows.Forms.Button
        Friend WithEvents btnRemove_Acs As System.Windows.Forms.Button
        Friend WithEvents AppendMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents EditMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents DeleteMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents DeviceDataGridView As System.Windows.Forms.ListView
        Friend WithEvents FooterPanel As System.Windows.Forms.Panel
        Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Me.FooterPanel = New System.Windows.Forms.Panel()
            Me.lnkHelp = New System.Windows.Forms.LinkLabel()
            Me.btnClose_Acs = New System.Windows.Forms.Button()
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
            Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
            Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
            Me.AppendMenuItem = New System.Windows.Forms.MenuItem()
            Me.EditMenuItem = New System.Windows.Forms.MenuItem()
            Me.DeleteMenuItem = New System.Windows.Forms.MenuItem()
            Me.RightPanel = New System.Windows.Forms.Panel()
            Me.btnRemove_Acs = New System.Windows.Forms.Button()
            Me.btnEdit_AcsD = New System.Windows.Forms.Button()
            Me.btnNew_AcsD = New System.Windows.Forms.Button()
            Me.lblTopDiscription_Acs = New System.Windows.Forms.Label()
            Me.DeviceDataGridView = New System.Windows.Forms.ListView()
            Me.FooterPanel.SuspendLayout()
            Me.RightPanel.SuspendLayout()
            Me.SuspendLayout()
            '
            'FooterPanel
            '
            Me.FooterPanel.Controls.Add(Me.lnkHelp)
            Me.FooterPanel.Controls.Add(Me.btnClose_Acs)
            Me.FooterPanel.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.FooterPanel.Location = New System.Drawing.Point(0, 375)
            Me.FooterPanel.Name = "FooterPanel"
            Me.FooterPanel.Size = New System.Drawing.Size(594, 40)
            Me.FooterPanel.TabIndex = 4
            '
            'lnkHelp
            '
            Me.lnkHelp.Location = New System.Drawing.Point(8, 11)
            Me.lnkHelp.Name = "lnkHelp"
            Me.lnkHelp.Size = New System.Drawing.Size(128, 23)
            Me.lnkHelp.TabIndex = 2
            Me.lnkHelp.TabStop = True
            Me.lnkHelp.Text = "HELP(F1)"
            '
            'btnClose_Acs
            '
            Me.btnClose_Acs.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right))
            Me.btnClose_Acs.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.btnClose_Acs.Location = New System.Drawing.Point(482, 9)
            Me.btnClose_Acs.Name = "btnClose_Acs"
            Me.btnClose_Acs.Size = New System.Drawing.Size(108, 26)
            Me.btnClose_Acs.TabIndex = 0
            Me.btnClose_Acs.Text = "閉じる"
            '
            'ContextMenu1
            '
            Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AppendMenuItem, Me.EditMenuItem, Me.DeleteMenuItem})
            '
            'AppendMenuItem
            '
            Me.AppendMenuItem.Index = 0
            Me.AppendMenuItem.Text = "追加"
            '
            'EditMenuItem
            '
            Me.EditMenuItem.Index = 1
            Me.EditMenuItem.Text = "編集"
            '
            'DeleteMenuItem
            '
            Me.DeleteMenuItem.Index = 2
            Me.DeleteMenuItem.Text = "削除"
            '
            'RightPanel
            '
            Me.RightPanel.Controls.Add(Me.btnRemove_Acs)
            Me.RightPanel.Controls.Add(Me.btnEdit_AcsD)
            Me.RightPanel.Controls.Add(Me.btnNew_AcsD)
            Me.RightPanel.Dock = System.Windows.Forms.DockStyle.Right
            Me.RightPanel.Location = New System.Drawing.Point(433, 0)
            Me.RightPanel.Name = "RightPanel"
            Me.RightPanel.Size = New System.Drawing.Size(161, 375)
            Me.RightPanel.TabIndex = 5
            '
            'btnRemove_Acs
            '
            Me.btnRemove_Acs.Location = New System.Drawing.Point(8, 152)
            Me.btnRemove_Acs.Name = "btnRemove_Acs"
            Me.btnRemove_Acs.Size = New System.Drawing.Size(144, 29)
            Me.btnRemove_Acs.TabIndex = 2
            Me.btnRemove_Acs.Text = "削除(&D)..."
            '
            'btnEdit_AcsD
            '
            Me.btnEdit_AcsD.Location = New System.Drawing.Point(8, 112)
            Me.btnEdit_AcsD.Name = "btnEdit_AcsD"
            Me.btnEdit_AcsD.Size = New System.Drawing.Size(144, 29)
            Me.btnEdit_AcsD.TabIndex = 1
            Me.btnEdit_AcsD.Text = "編集(&E)..."
            '
            'btnNew_AcsD
            '
            Me.btnNew_AcsD.Location = New System.Drawing.Point(8, 64)
            Me.btnNew_AcsD.Name = "btnNew_AcsD"
            Me.btnNew_AcsD.Size = New System.Drawing.Size(144, 29)
            Me.btnNew_AcsD.TabIndex = 0
            Me.btnNew_AcsD.Text = "追加(&A)..."
            '
            'lblTopDiscription_Acs
            '
            Me.lblTopDiscription_Acs.Location = New System.Drawing.Point(8, 8)
            Me.lblTopDiscription_Acs.Name = "lblTopDiscription_Acs"
            Me.lblTopDiscription_Acs.Size = New System.Drawing.Size(208, 23)
            Me.lblTopDiscription_Acs.TabIndex = 6
            Me.lblTopDiscription_Acs.Text = "装置検索設定(&S)"
            Me.lblTopDiscription_Acs.TextAlign = System.Drawing.ContentAlignment.BottomLeft
            '
            'DeviceDataGridView
            '
            Me.DeviceDataGridView.FullRowSelect = True
            Me.DeviceDataGridView.GridLines = True
            Me.DeviceDataGridView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.DeviceDataGridView.HideSelection = False
            Me.DeviceDataGridView.Location = New System.Drawing.Point(8, 40)
            Me.DeviceDataGridView.Name = "DeviceDataGridView"
            Me.DeviceDataGridView.Size = New System.Drawing.Size(424, 328)
            Me.DeviceDataGridView.TabIndex = 8
            Me.DeviceDataGridView.UseCompatibleStateImageBehavior = False
            Me.DeviceDataGridView.View = System.Windows.Forms.View.Details
            '
            'SettingList
            '
            Me.AcceptButton = Me.btnClose_Acs
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
            Me.ClientSize = New System.Drawing.Size(594, 415)
            Me.Controls.Add(Me.DeviceDataGridView)
            Me.Controls.Add(Me.lblTopDiscription_Acs)
            Me.Controls.Add(Me.RightPanel)
            Me.Controls.Add(Me.FooterPanel)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.HelpProvider1.SetHelpKeyword(Me, "/data/DM_devSearch.html")
            Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "SettingList"
            Me.HelpProvider1.SetShowHelp(Me, True)
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "装置検索設定"
            Me.FooterPanel.ResumeLayout(False)
            Me.RightPanel.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

#End Region

    End Class

End Namespace
