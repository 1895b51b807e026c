Imports System.Windows.Forms

Namespace View.Server
Partial Class ServerSettingView
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grpServerSetting = New System.Windows.Forms.GroupBox
        Me.lblLimitNumber = New System.Windows.Forms.Label
        Me.txtFtpPortNumber_No = New System.Windows.Forms.TextBox
        Me.txtFtpPassword_No = New System.Windows.Forms.TextBox
        Me.txtFtpUserId_No = New System.Windows.Forms.TextBox
        Me.txtFtpFilePath_No = New System.Windows.Forms.TextBox
        Me.txtIpAddress_No = New System.Windows.Forms.TextBox
        Me.txtServerName_No = New System.Windows.Forms.TextBox
        Me.lblFtpPortNumber_Acs = New System.Windows.Forms.Label
        Me.lblFtpPassword_Acs = New System.Windows.Forms.Label
        Me.chkAnonymous_Acs = New System.Windows.Forms.CheckBox
        Me.lblFtpUserId_Acs = New System.Windows.Forms.Label
        Me.lblFtpFilePath_Acs = New System.Windows.Forms.Label
        Me.lblIpAddress_Acs = New System.Windows.Forms.Label
        Me.lblServerName_Acs = New System.Windows.Forms.Label
        Me.chkProxy_Acs = New System.Windows.Forms.CheckBox
        Me.chkPasvMode_Acs = New System.Windows.Forms.CheckBox
        Me.btnCancel_Acs = New System.Windows.Forms.Button
        Me.lklHelp_Acs = New System.Windows.Forms.LinkLabel
        Me.btnOk_Acs = New System.Windows.Forms.Button
        Me.ttpServerSett = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.grpServerSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpServerSetting
        '
        Me.grpServerSetting.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpServerSetting.Controls.Add(Me.lblLimitNumber)
        Me.grpServerSetting.Controls.Add(Me.txtFtpPortNumber_No)
        Me.grpServerSetting.Controls.Add(Me.txtFtpPassword_No)
        Me.grpServerSetting.Controls.Add(Me.txtFtpUserId_No)
        Me.grpServerSetting.Controls.Add(Me.txtFtpFilePath_No)
        Me.grpServerSetting.Controls.Add(Me.txtIpAddress_No)
        Me.grpServerSetting.Controls.Add(Me.txtServerName_No)
        Me.grpServerSetting.Controls.Add(Me.lblFtpPortNumber_Acs)
        Me.grpServerSetting.Controls.Add(Me.lblFtpPassword_Acs)
        Me.grpServerSetting.Controls.Add(Me.chkAnonymous_Acs)
        Me.grpServerSetting.Controls.Add(Me.lblFtpUserId_Acs)
        Me.grpServerSetting.Controls.Add(Me.lblFtpFilePath_Acs)
        Me.grpServerSetting.Controls.Add(Me.lblIpAddress_Acs)
        Me.grpServerSetting.Controls.Add(Me.lblServerName_Acs)
        Me.grpServerSetting.Controls.Add(Me.chkProxy_Acs)
        Me.grpServerSetting.Controls.Add(Me.chkPasvMode_Acs)
        Me.grpServerSetting.Location = New System.Drawing.Point(6, 8)
        Me.grpServerSetting.Name = "grpServerSetting"
        Me.grpServerSetting.Size = New System.Drawing.Size(580, 364)
        Me.grpServerSetting.TabIndex = 0
        Me.grpServerSetting.TabStop = False
        Me.grpServerSetting.Text = "サーバ設定"
        '
        'lblLimitNumber
        '
        Me.lblLimitNumber.Location = New System.Drawing.Point(264, 200)
        Me.lblLimitNumber.Name = "lblLimitNumber"
        Me.lblLimitNumber.Size = New System.Drawing.Size(68, 20)
        Me.lblLimitNumber.TabIndex = 13
        Me.lblLimitNumber.Text = "(1～63353）"
        Me.lblLimitNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFtpPortNumber_No
        '
        Me.txtFtpPortNumber_No.Location = New System.Drawing.Point(208, 200)
        Me.txtFtpPortNumber_No.Name = "txtFtpPortNumber_No"
        Me.txtFtpPortNumber_No.Size = New System.Drawing.Size(50, 19)
        Me.txtFtpPortNumber_No.TabIndex = 12
        '
        'txtFtpPassword_No
        '
        Me.txtFtpPassword_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFtpPassword_No.Location = New System.Drawing.Point(208, 172)
        Me.txtFtpPassword_No.Name = "txtFtpPassword_No"
        Me.txtFtpPassword_No.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFtpPassword_No.Size = New System.Drawing.Size(360, 19)
        Me.txtFtpPassword_No.TabIndex = 10
        '
        'txtFtpUserId_No
        '
        Me.txtFtpUserId_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFtpUserId_No.Location = New System.Drawing.Point(208, 144)
        Me.txtFtpUserId_No.Name = "txtFtpUserId_No"
        Me.txtFtpUserId_No.Size = New System.Drawing.Size(360, 19)
        Me.txtFtpUserId_No.TabIndex = 8
        '
        'txtFtpFilePath_No
        '
        Me.txtFtpFilePath_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFtpFilePath_No.Location = New System.Drawing.Point(208, 84)
        Me.txtFtpFilePath_No.Name = "txtFtpFilePath_No"
        Me.txtFtpFilePath_No.Size = New System.Drawing.Size(360, 19)
        Me.txtFtpFilePath_No.TabIndex = 5
        '
        'txtIpAddress_No
        '
        Me.txtIpAddress_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIpAddress_No.Location = New System.Drawing.Point(208, 52)
        Me.txtIpAddress_No.Name = "txtIpAddress_No"
        Me.txtIpAddress_No.Size = New System.Drawing.Size(360, 19)
        Me.txtIpAddress_No.TabIndex = 3
        '
        'txtServerName_No
        '
        Me.txtServerName_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtServerName_No.Location = New System.Drawing.Point(208, 20)
        Me.txtServerName_No.MaxLength = 64
        Me.txtServerName_No.Name = "txtServerName_No"
        Me.txtServerName_No.Size = New System.Drawing.Size(360, 19)
        Me.txtServerName_No.TabIndex = 1
        '
        'lblFtpPortNumber_Acs
        '
        Me.lblFtpPortNumber_Acs.Location = New System.Drawing.Point(16, 200)
        Me.lblFtpPortNumber_Acs.Name = "lblFtpPortNumber_Acs"
        Me.lblFtpPortNumber_Acs.Size = New System.Drawing.Size(192, 17)
        Me.lblFtpPortNumber_Acs.TabIndex = 11
        Me.lblFtpPortNumber_Acs.Text = "ポート"
        Me.lblFtpPortNumber_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFtpPassword_Acs
        '
        Me.lblFtpPassword_Acs.Location = New System.Drawing.Point(16, 176)
        Me.lblFtpPassword_Acs.Name = "lblFtpPassword_Acs"
        Me.lblFtpPassword_Acs.Size = New System.Drawing.Size(192, 16)
        Me.lblFtpPassword_Acs.TabIndex = 9
        Me.lblFtpPassword_Acs.Text = "パスワード"
        Me.lblFtpPassword_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkAnonymous_Acs
        '
        Me.chkAnonymous_Acs.Location = New System.Drawing.Point(208, 120)
        Me.chkAnonymous_Acs.Name = "chkAnonymous_Acs"
        Me.chkAnonymous_Acs.Size = New System.Drawing.Size(196, 25)
        Me.chkAnonymous_Acs.TabIndex = 6
        Me.chkAnonymous_Acs.Text = "アノニマス"
        '
        'lblFtpUserId_Acs
        '
        Me.lblFtpUserId_Acs.Location = New System.Drawing.Point(16, 148)
        Me.lblFtpUserId_Acs.Name = "lblFtpUserId_Acs"
        Me.lblFtpUserId_Acs.Size = New System.Drawing.Size(192, 16)
        Me.lblFtpUserId_Acs.TabIndex = 7
        Me.lblFtpUserId_Acs.Text = "アイディ"
        Me.lblFtpUserId_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFtpFilePath_Acs
        '
        Me.lblFtpFilePath_Acs.Location = New System.Drawing.Point(16, 84)
        Me.lblFtpFilePath_Acs.Name = "lblFtpFilePath_Acs"
        Me.lblFtpFilePath_Acs.Size = New System.Drawing.Size(192, 17)
        Me.lblFtpFilePath_Acs.TabIndex = 4
        Me.lblFtpFilePath_Acs.Text = "ファイルパス"
        Me.lblFtpFilePath_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIpAddress_Acs
        '
        Me.lblIpAddress_Acs.Location = New System.Drawing.Point(16, 56)
        Me.lblIpAddress_Acs.Name = "lblIpAddress_Acs"
        Me.lblIpAddress_Acs.Size = New System.Drawing.Size(192, 16)
        Me.lblIpAddress_Acs.TabIndex = 2
        Me.lblIpAddress_Acs.Text = "アドレス"
        Me.lblIpAddress_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServerName_Acs
        '
        Me.lblServerName_Acs.Location = New System.Drawing.Point(16, 24)
        Me.lblServerName_Acs.Name = "lblServerName_Acs"
        Me.lblServerName_Acs.Size = New System.Drawing.Size(192, 16)
        Me.lblServerName_Acs.TabIndex = 0
        Me.lblServerName_Acs.Text = "ネーム"
        Me.lblServerName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkProxy_Acs
        '
        Me.chkProxy_Acs.Location = New System.Drawing.Point(208, 240)
        Me.chkProxy_Acs.Name = "chkProxy_Acs"
        Me.chkProxy_Acs.Size = New System.Drawing.Size(200, 20)
        Me.chkProxy_Acs.TabIndex = 14
        Me.chkProxy_Acs.Text = "プロキシ"
        '
        'chkPasvMode_Acs
        '
        Me.chkPasvMode_Acs.Location = New System.Drawing.Point(208, 268)
        Me.chkPasvMode_Acs.Name = "chkPasvMode_Acs"
        Me.chkPasvMode_Acs.Size = New System.Drawing.Size(200, 20)
        Me.chkPasvMode_Acs.TabIndex = 15
        Me.chkPasvMode_Acs.Text = "パッシブ"
        '
        'btnCancel_Acs
        '
        Me.btnCancel_Acs.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel_Acs.Location = New System.Drawing.Point(480, 386)
        Me.btnCancel_Acs.Name = "btnCancel_Acs"
        Me.btnCancel_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel_Acs.TabIndex = 2
        Me.btnCancel_Acs.Text = "キャンセル"
        '
        'lklHelp_Acs
        '
        Me.lklHelp_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lklHelp_Acs.Location = New System.Drawing.Point(12, 392)
        Me.lklHelp_Acs.Name = "lklHelp_Acs"
        Me.lklHelp_Acs.Size = New System.Drawing.Size(76, 16)
        Me.lklHelp_Acs.TabIndex = 3
        Me.lklHelp_Acs.TabStop = True
        Me.lklHelp_Acs.Text = "ヘルプ"
        Me.lklHelp_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOk_Acs
        '
        Me.btnOk_Acs.Location = New System.Drawing.Point(350, 386)
        Me.btnOk_Acs.Name = "btnOk_Acs"
        Me.btnOk_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnOk_Acs.TabIndex = 1
        Me.btnOk_Acs.Text = "オーケー"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Help\MFPSetupRF.chm"
        '
        'ServerSettingView
        '
        Me.AcceptButton = Me.btnOk_Acs
        Me.CancelButton = Me.btnCancel_Acs
        Me.ClientSize = New System.Drawing.Size(594, 415)
        Me.Controls.Add(Me.btnOk_Acs)
        Me.Controls.Add(Me.lklHelp_Acs)
        Me.Controls.Add(Me.btnCancel_Acs)
        Me.Controls.Add(Me.grpServerSetting)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "data/SRF_RegRFServer.html#ServerSet")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ServerSettingView"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.grpServerSetting.ResumeLayout(False)
        Me.grpServerSetting.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpServerSetting As System.Windows.Forms.GroupBox
    Friend WithEvents lblLimitNumber As System.Windows.Forms.Label
    Friend WithEvents txtFtpPortNumber_No As System.Windows.Forms.TextBox
    Friend WithEvents txtFtpPassword_No As System.Windows.Forms.TextBox
    Friend WithEvents txtFtpUserId_No As System.Windows.Forms.TextBox
    Friend WithEvents txtFtpFilePath_No As System.Windows.Forms.TextBox
    Friend WithEvents txtIpAddress_No As System.Windows.Forms.TextBox
    Friend WithEvents txtServerName_No As System.Windows.Forms.TextBox
    Friend WithEvents lblFtpPortNumber_Acs As System.Windows.Forms.Label
    Friend WithEvents lblFtpPassword_Acs As System.Windows.Forms.Label
    Friend WithEvents chkAnonymous_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents lblFtpUserId_Acs As System.Windows.Forms.Label
    Friend WithEvents lblFtpFilePath_Acs As System.Windows.Forms.Label
    Friend WithEvents lblIpAddress_Acs As System.Windows.Forms.Label
    Friend WithEvents lblServerName_Acs As System.Windows.Forms.Label
    Friend WithEvents chkProxy_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents chkPasvMode_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents lklHelp_Acs As System.Windows.Forms.LinkLabel
    Friend WithEvents btnOk_Acs As System.Windows.Forms.Button
    Friend WithEvents btnCancel_Acs As System.Windows.Forms.Button
    Friend WithEvents ttpServerSett As System.Windows.Forms.ToolTip
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
End Namespace
