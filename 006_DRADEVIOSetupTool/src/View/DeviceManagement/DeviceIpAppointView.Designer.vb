Namespace View.DeviceManagement
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeviceIpAppointView
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.txtRegiName_No = New System.Windows.Forms.TextBox()
        Me.lblRegiName_Acs = New System.Windows.Forms.Label()
        Me.btnConnect_Acs = New System.Windows.Forms.Button()
        Me.btnDetailSetting_AcsD = New System.Windows.Forms.Button()
        Me.chkPassSave_Acs = New System.Windows.Forms.CheckBox()
        Me.txtPassCheck_No = New System.Windows.Forms.TextBox()
        Me.txtPass_No = New System.Windows.Forms.TextBox()
        Me.txtAddress_No = New System.Windows.Forms.TextBox()
        Me.lblPassCheck_Acs = New System.Windows.Forms.Label()
        Me.lblPass_Acs = New System.Windows.Forms.Label()
        Me.lblAddress_Acs = New System.Windows.Forms.Label()
        Me.lblExplanation = New System.Windows.Forms.Label()
        Me.btnCancel_Acs = New System.Windows.Forms.Button()
        Me.btnOk_Acs = New System.Windows.Forms.Button()
        Me.lklHelp_Acs = New System.Windows.Forms.LinkLabel()
        Me.ttpAppoint = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.SuspendLayout()
        '
        'txtRegiName_No
        '
        Me.txtRegiName_No.Location = New System.Drawing.Point(264, 68)
        Me.txtRegiName_No.MaxLength = 64
        Me.txtRegiName_No.Name = "txtRegiName_No"
        Me.txtRegiName_No.Size = New System.Drawing.Size(320, 19)
        Me.txtRegiName_No.TabIndex = 4
        '
        'lblRegiName_Acs
        '
        Me.lblRegiName_Acs.Location = New System.Drawing.Point(28, 68)
        Me.lblRegiName_Acs.Name = "lblRegiName_Acs"
        Me.lblRegiName_Acs.Size = New System.Drawing.Size(236, 20)
        Me.lblRegiName_Acs.TabIndex = 3
        Me.lblRegiName_Acs.Text = "登録名:"
        Me.lblRegiName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnConnect_Acs
        '
        Me.btnConnect_Acs.Location = New System.Drawing.Point(444, 140)
        Me.btnConnect_Acs.Name = "btnConnect_Acs"
        Me.btnConnect_Acs.Size = New System.Drawing.Size(144, 29)
        Me.btnConnect_Acs.TabIndex = 10
        Me.btnConnect_Acs.Text = "装置に接続確認"
        '
        'btnDetailSetting_AcsD
        '
        Me.btnDetailSetting_AcsD.Location = New System.Drawing.Point(444, 212)
        Me.btnDetailSetting_AcsD.Name = "btnDetailSetting_AcsD"
        Me.btnDetailSetting_AcsD.Size = New System.Drawing.Size(144, 29)
        Me.btnDetailSetting_AcsD.TabIndex = 11
        Me.btnDetailSetting_AcsD.Text = "詳細設定"
        '
        'chkPassSave_Acs
        '
        Me.chkPassSave_Acs.Location = New System.Drawing.Point(264, 114)
        Me.chkPassSave_Acs.Name = "chkPassSave_Acs"
        Me.chkPassSave_Acs.Size = New System.Drawing.Size(324, 20)
        Me.chkPassSave_Acs.TabIndex = 5
        Me.chkPassSave_Acs.Text = "管理者パスワードを保存する"
        '
        'txtPassCheck_No
        '
        Me.txtPassCheck_No.Location = New System.Drawing.Point(264, 180)
        Me.txtPassCheck_No.MaxLength = 64
        Me.txtPassCheck_No.Name = "txtPassCheck_No"
        Me.txtPassCheck_No.PasswordChar = "*"c
        Me.txtPassCheck_No.Size = New System.Drawing.Size(174, 19)
        Me.txtPassCheck_No.TabIndex = 9
        '
        'txtPass_No
        '
        Me.txtPass_No.Location = New System.Drawing.Point(264, 144)
        Me.txtPass_No.MaxLength = 64
        Me.txtPass_No.Name = "txtPass_No"
        Me.txtPass_No.PasswordChar = "*"c
        Me.txtPass_No.Size = New System.Drawing.Size(174, 19)
        Me.txtPass_No.TabIndex = 7
        '
        'txtAddress_No
        '
        Me.txtAddress_No.Location = New System.Drawing.Point(264, 35)
        Me.txtAddress_No.MaxLength = 255
        Me.txtAddress_No.Name = "txtAddress_No"
        Me.txtAddress_No.Size = New System.Drawing.Size(320, 19)
        Me.txtAddress_No.TabIndex = 2
        '
        'lblPassCheck_Acs
        '
        Me.lblPassCheck_Acs.Location = New System.Drawing.Point(28, 180)
        Me.lblPassCheck_Acs.Name = "lblPassCheck_Acs"
        Me.lblPassCheck_Acs.Size = New System.Drawing.Size(236, 28)
        Me.lblPassCheck_Acs.TabIndex = 8
        Me.lblPassCheck_Acs.Text = "管理者パスワード確認:"
        Me.lblPassCheck_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPass_Acs
        '
        Me.lblPass_Acs.Location = New System.Drawing.Point(28, 144)
        Me.lblPass_Acs.Name = "lblPass_Acs"
        Me.lblPass_Acs.Size = New System.Drawing.Size(236, 20)
        Me.lblPass_Acs.TabIndex = 6
        Me.lblPass_Acs.Text = "管理者パスワード:"
        Me.lblPass_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'lblExplanation
        '
        Me.lblExplanation.Location = New System.Drawing.Point(4, 4)
        Me.lblExplanation.Name = "lblExplanation"
        Me.lblExplanation.Size = New System.Drawing.Size(584, 20)
        Me.lblExplanation.TabIndex = 0
        Me.lblExplanation.Text = "装置の登録情報を入力してください。　"
        Me.lblExplanation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel_Acs
        '
        Me.btnCancel_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel_Acs.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel_Acs.Location = New System.Drawing.Point(474, 384)
        Me.btnCancel_Acs.Name = "btnCancel_Acs"
        Me.btnCancel_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel_Acs.TabIndex = 13
        Me.btnCancel_Acs.Text = "キャンセル"
        '
        'btnOk_Acs
        '
        Me.btnOk_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk_Acs.Location = New System.Drawing.Point(350, 384)
        Me.btnOk_Acs.Name = "btnOk_Acs"
        Me.btnOk_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnOk_Acs.TabIndex = 12
        Me.btnOk_Acs.Text = "オーケー"
        '
        'lklHelp_Acs
        '
        Me.lklHelp_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lklHelp_Acs.Location = New System.Drawing.Point(12, 388)
        Me.lklHelp_Acs.Name = "lklHelp_Acs"
        Me.lklHelp_Acs.Size = New System.Drawing.Size(76, 16)
        Me.lklHelp_Acs.TabIndex = 14
        Me.lklHelp_Acs.TabStop = True
        Me.lklHelp_Acs.Text = "Help"
        Me.lklHelp_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Help\MFPSetupRF.chm"
        '
        'DeviceIpAppointView
        '
        Me.AcceptButton = Me.btnOk_Acs
        Me.CancelButton = Me.btnCancel_Acs
        Me.ClientSize = New System.Drawing.Size(594, 415)
        Me.Controls.Add(Me.lklHelp_Acs)
        Me.Controls.Add(Me.txtRegiName_No)
        Me.Controls.Add(Me.txtPassCheck_No)
        Me.Controls.Add(Me.txtPass_No)
        Me.Controls.Add(Me.txtAddress_No)
        Me.Controls.Add(Me.lblRegiName_Acs)
        Me.Controls.Add(Me.btnConnect_Acs)
        Me.Controls.Add(Me.btnDetailSetting_AcsD)
        Me.Controls.Add(Me.chkPassSave_Acs)
        Me.Controls.Add(Me.lblPassCheck_Acs)
        Me.Controls.Add(Me.lblPass_Acs)
        Me.Controls.Add(Me.lblAddress_Acs)
        Me.Controls.Add(Me.lblExplanation)
        Me.Controls.Add(Me.btnCancel_Acs)
        Me.Controls.Add(Me.btnOk_Acs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_EditRegDevice.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeviceIpAppointView"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "DeviceIpAppointView"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtRegiName_No As System.Windows.Forms.TextBox
    Friend WithEvents lblRegiName_Acs As System.Windows.Forms.Label
    Friend WithEvents btnConnect_Acs As System.Windows.Forms.Button
    Friend WithEvents btnDetailSetting_AcsD As System.Windows.Forms.Button
    Friend WithEvents chkPassSave_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents txtPassCheck_No As System.Windows.Forms.TextBox
    Friend WithEvents txtPass_No As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress_No As System.Windows.Forms.TextBox
    Friend WithEvents lblPassCheck_Acs As System.Windows.Forms.Label
    Friend WithEvents lblPass_Acs As System.Windows.Forms.Label
    Friend WithEvents lblAddress_Acs As System.Windows.Forms.Label
    Friend WithEvents lblExplanation As System.Windows.Forms.Label
    Friend WithEvents btnCancel_Acs As System.Windows.Forms.Button
    Friend WithEvents btnOk_Acs As System.Windows.Forms.Button
    Friend WithEvents lklHelp_Acs As System.Windows.Forms.LinkLabel
    Friend WithEvents ttpAppoint As System.Windows.Forms.ToolTip
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
End Namespace
