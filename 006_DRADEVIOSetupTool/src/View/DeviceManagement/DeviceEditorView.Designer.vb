Namespace View.DeviceManagement
Partial Class DeviceEditorView
    Inherits DRADEVIO.SetupTool.View.BaseForm


    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

#Region "Windows フォーム デザイナで生成されたコード"

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnOk_Acs = New System.Windows.Forms.Button
        Me.btnCancel_Acs = New System.Windows.Forms.Button
        Me.lblExplanation = New System.Windows.Forms.Label
        Me.lblAddress_Acs = New System.Windows.Forms.Label
        Me.lblModelName_Acs = New System.Windows.Forms.Label
        Me.lblNickName_Acs = New System.Windows.Forms.Label
        Me.lblPass_Acs = New System.Windows.Forms.Label
        Me.lblPassCheck_Acs = New System.Windows.Forms.Label
        Me.txtAddress_No = New System.Windows.Forms.TextBox
        Me.txtModelName_No = New System.Windows.Forms.TextBox
        Me.txtNickName_No = New System.Windows.Forms.TextBox
        Me.txtPass_No = New System.Windows.Forms.TextBox
        Me.txtPassCheck_No = New System.Windows.Forms.TextBox
        Me.chkPassSave_Acs = New System.Windows.Forms.CheckBox
        Me.btnDetailSetting_AcsD = New System.Windows.Forms.Button
        Me.btnConnect_Acs = New System.Windows.Forms.Button
        Me.ttpDeviceEditor = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtRegiName_No = New System.Windows.Forms.TextBox
        Me.lblRegiName_Acs = New System.Windows.Forms.Label
        Me.lklHelp_Acs = New System.Windows.Forms.LinkLabel
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'btnOk_Acs
        '
        Me.btnOk_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk_Acs.Location = New System.Drawing.Point(350, 384)
        Me.btnOk_Acs.Name = "btnOk_Acs"
        Me.btnOk_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnOk_Acs.TabIndex = 16
        Me.btnOk_Acs.Text = "オーケー"
        '
        'btnCancel_Acs
        '
        Me.btnCancel_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel_Acs.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel_Acs.Location = New System.Drawing.Point(474, 384)
        Me.btnCancel_Acs.Name = "btnCancel_Acs"
        Me.btnCancel_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel_Acs.TabIndex = 17
        Me.btnCancel_Acs.Text = "キャンセル"
        '
        'lblExplanation
        '
        Me.lblExplanation.Location = New System.Drawing.Point(4, 4)
        Me.lblExplanation.Name = "lblExplanation"
        Me.lblExplanation.Size = New System.Drawing.Size(584, 20)
        Me.lblExplanation.TabIndex = 0
        Me.lblExplanation.Text = "装置の登録情報を入力してください。　"
        Me.lblExplanation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddress_Acs
        '
        Me.lblAddress_Acs.Location = New System.Drawing.Point(28, 34)
        Me.lblAddress_Acs.Name = "lblAddress_Acs"
        Me.lblAddress_Acs.Size = New System.Drawing.Size(236, 20)
        Me.lblAddress_Acs.TabIndex = 1
        Me.lblAddress_Acs.Text = "装置アドレス:"
        Me.lblAddress_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblModelName_Acs
        '
        Me.lblModelName_Acs.Location = New System.Drawing.Point(28, 65)
        Me.lblModelName_Acs.Name = "lblModelName_Acs"
        Me.lblModelName_Acs.Size = New System.Drawing.Size(236, 20)
        Me.lblModelName_Acs.TabIndex = 3
        Me.lblModelName_Acs.Text = "モデル名:"
        Me.lblModelName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNickName_Acs
        '
        Me.lblNickName_Acs.Location = New System.Drawing.Point(28, 132)
        Me.lblNickName_Acs.Name = "lblNickName_Acs"
        Me.lblNickName_Acs.Size = New System.Drawing.Size(236, 20)
        Me.lblNickName_Acs.TabIndex = 7
        Me.lblNickName_Acs.Text = "NickName:"
        Me.lblNickName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPass_Acs
        '
        Me.lblPass_Acs.Location = New System.Drawing.Point(28, 208)
        Me.lblPass_Acs.Name = "lblPass_Acs"
        Me.lblPass_Acs.Size = New System.Drawing.Size(236, 20)
        Me.lblPass_Acs.TabIndex = 10
        Me.lblPass_Acs.Text = "管理者パスワード:"
        Me.lblPass_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPassCheck_Acs
        '
        Me.lblPassCheck_Acs.Location = New System.Drawing.Point(28, 244)
        Me.lblPassCheck_Acs.Name = "lblPassCheck_Acs"
        Me.lblPassCheck_Acs.Size = New System.Drawing.Size(236, 28)
        Me.lblPassCheck_Acs.TabIndex = 12
        Me.lblPassCheck_Acs.Text = "管理者パスワード確認:"
        Me.lblPassCheck_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress_No
        '
        Me.txtAddress_No.Location = New System.Drawing.Point(264, 35)
        Me.txtAddress_No.Name = "txtAddress_No"
        Me.txtAddress_No.ReadOnly = True
        Me.txtAddress_No.Size = New System.Drawing.Size(320, 19)
        Me.txtAddress_No.TabIndex = 2
        '
        'txtModelName_No
        '
        Me.txtModelName_No.Location = New System.Drawing.Point(264, 66)
        Me.txtModelName_No.Name = "txtModelName_No"
        Me.txtModelName_No.ReadOnly = True
        Me.txtModelName_No.Size = New System.Drawing.Size(320, 19)
        Me.txtModelName_No.TabIndex = 4
        '
        'txtNickName_No
        '
        Me.txtNickName_No.Location = New System.Drawing.Point(264, 133)
        Me.txtNickName_No.Name = "txtNickName_No"
        Me.txtNickName_No.ReadOnly = True
        Me.txtNickName_No.Size = New System.Drawing.Size(320, 19)
        Me.txtNickName_No.TabIndex = 8
        '
        'txtPass_No
        '
        Me.txtPass_No.Location = New System.Drawing.Point(264, 208)
        Me.txtPass_No.MaxLength = 64
        Me.txtPass_No.Name = "txtPass_No"
        Me.txtPass_No.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass_No.Size = New System.Drawing.Size(174, 19)
        Me.txtPass_No.TabIndex = 11
        '
        'txtPassCheck_No
        '
        Me.txtPassCheck_No.Location = New System.Drawing.Point(264, 244)
        Me.txtPassCheck_No.MaxLength = 64
        Me.txtPassCheck_No.Name = "txtPassCheck_No"
        Me.txtPassCheck_No.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassCheck_No.Size = New System.Drawing.Size(174, 19)
        Me.txtPassCheck_No.TabIndex = 13
        '
        'chkPassSave_Acs
        '
        Me.chkPassSave_Acs.Location = New System.Drawing.Point(264, 176)
        Me.chkPassSave_Acs.Name = "chkPassSave_Acs"
        Me.chkPassSave_Acs.Size = New System.Drawing.Size(324, 20)
        Me.chkPassSave_Acs.TabIndex = 9
        Me.chkPassSave_Acs.Text = "管理者パスワードを保存する"
        '
        'btnDetailSetting_AcsD
        '
        Me.btnDetailSetting_AcsD.Location = New System.Drawing.Point(444, 276)
        Me.btnDetailSetting_AcsD.Name = "btnDetailSetting_AcsD"
        Me.btnDetailSetting_AcsD.Size = New System.Drawing.Size(144, 29)
        Me.btnDetailSetting_AcsD.TabIndex = 15
        Me.btnDetailSetting_AcsD.Text = "詳細設定"
        '
        'btnConnect_Acs
        '
        Me.btnConnect_Acs.Location = New System.Drawing.Point(444, 203)
        Me.btnConnect_Acs.Name = "btnConnect_Acs"
        Me.btnConnect_Acs.Size = New System.Drawing.Size(144, 29)
        Me.btnConnect_Acs.TabIndex = 14
        Me.btnConnect_Acs.Text = "装置に接続確認"
        '
        'txtRegiName_No
        '
        Me.txtRegiName_No.Location = New System.Drawing.Point(264, 100)
        Me.txtRegiName_No.MaxLength = 64
        Me.txtRegiName_No.Name = "txtRegiName_No"
        Me.txtRegiName_No.Size = New System.Drawing.Size(320, 19)
        Me.txtRegiName_No.TabIndex = 6
        '
        'lblRegiName_Acs
        '
        Me.lblRegiName_Acs.Location = New System.Drawing.Point(28, 100)
        Me.lblRegiName_Acs.Name = "lblRegiName_Acs"
        Me.lblRegiName_Acs.Size = New System.Drawing.Size(236, 20)
        Me.lblRegiName_Acs.TabIndex = 5
        Me.lblRegiName_Acs.Text = "登録名:"
        Me.lblRegiName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lklHelp_Acs
        '
        Me.lklHelp_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lklHelp_Acs.Location = New System.Drawing.Point(12, 388)
        Me.lklHelp_Acs.Name = "lklHelp_Acs"
        Me.lklHelp_Acs.Size = New System.Drawing.Size(72, 16)
        Me.lklHelp_Acs.TabIndex = 18
        Me.lklHelp_Acs.TabStop = True
        Me.lklHelp_Acs.Text = "Help"
        Me.lklHelp_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Help\MFPSetupRF.chm"
        '
        'DeviceEditorView
        '
        Me.AcceptButton = Me.btnOk_Acs
        Me.CancelButton = Me.btnCancel_Acs
        Me.ClientSize = New System.Drawing.Size(594, 415)
        Me.Controls.Add(Me.lklHelp_Acs)
        Me.Controls.Add(Me.txtRegiName_No)
        Me.Controls.Add(Me.lblRegiName_Acs)
        Me.Controls.Add(Me.btnConnect_Acs)
        Me.Controls.Add(Me.btnDetailSetting_AcsD)
        Me.Controls.Add(Me.chkPassSave_Acs)
        Me.Controls.Add(Me.txtPassCheck_No)
        Me.Controls.Add(Me.txtPass_No)
        Me.Controls.Add(Me.txtNickName_No)
        Me.Controls.Add(Me.txtModelName_No)
        Me.Controls.Add(Me.txtAddress_No)
        Me.Controls.Add(Me.lblPassCheck_Acs)
        Me.Controls.Add(Me.lblPass_Acs)
        Me.Controls.Add(Me.lblNickName_Acs)
        Me.Controls.Add(Me.lblModelName_Acs)
        Me.Controls.Add(Me.lblAddress_Acs)
        Me.Controls.Add(Me.lblExplanation)
        Me.Controls.Add(Me.btnCancel_Acs)
        Me.Controls.Add(Me.btnOk_Acs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_EditRegDevice.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeviceEditorView"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Device Editor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblExplanation As System.Windows.Forms.Label
    Friend WithEvents btnOk_Acs As System.Windows.Forms.Button
    Friend WithEvents btnCancel_Acs As System.Windows.Forms.Button
    Friend WithEvents lblAddress_Acs As System.Windows.Forms.Label
    Friend WithEvents lblModelName_Acs As System.Windows.Forms.Label
    Friend WithEvents lblNickName_Acs As System.Windows.Forms.Label
    Friend WithEvents lblPass_Acs As System.Windows.Forms.Label
    Friend WithEvents lblPassCheck_Acs As System.Windows.Forms.Label
    Friend WithEvents txtAddress_No As System.Windows.Forms.TextBox
    Friend WithEvents txtModelName_No As System.Windows.Forms.TextBox
    Friend WithEvents txtNickName_No As System.Windows.Forms.TextBox
    Friend WithEvents txtPass_No As System.Windows.Forms.TextBox
    Friend WithEvents txtPassCheck_No As System.Windows.Forms.TextBox
    Friend WithEvents chkPassSave_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents btnDetailSetting_AcsD As System.Windows.Forms.Button
    Friend WithEvents btnConnect_Acs As System.Windows.Forms.Button
    Friend WithEvents ttpDeviceEditor As System.Windows.Forms.ToolTip
    Friend WithEvents txtRegiName_No As System.Windows.Forms.TextBox
    Friend WithEvents lblRegiName_Acs As System.Windows.Forms.Label
    Friend WithEvents lklHelp_Acs As System.Windows.Forms.LinkLabel
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

#End Region

End Class
End Namespace
