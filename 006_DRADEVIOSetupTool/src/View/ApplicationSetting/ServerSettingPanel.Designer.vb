Namespace View.ApplicationSetting
Partial Class ServerSettingPanel
    Inherits DRADEVIO.SetupTool.View.ApplicationSetting.SettingPanelBase

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'UserControL4 はコンポーネント デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grpServerSetting As System.Windows.Forms.GroupBox
    Friend WithEvents lblLimitNumber As System.Windows.Forms.Label
    Friend WithEvents chkPasvMode_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents chkProxy_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents txtFtpPortNumber_No As System.Windows.Forms.TextBox
    Friend WithEvents txtFtpPassword_No As System.Windows.Forms.TextBox
    Friend WithEvents txtFtpUserId_No As System.Windows.Forms.TextBox
    Friend WithEvents txtFtpFilePath_No As System.Windows.Forms.TextBox
    Friend WithEvents btnSelect_AcsD As System.Windows.Forms.Button
    Friend WithEvents lblFtpPortNumber_Acs As System.Windows.Forms.Label
    Friend WithEvents lblFtpPassword_Acs As System.Windows.Forms.Label
    Friend WithEvents chkAnonymous_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents lblFtpUserId_Acs As System.Windows.Forms.Label
    Friend WithEvents lblFtpFilePath_Acs As System.Windows.Forms.Label
    Friend WithEvents ttpServerSetting As System.Windows.Forms.ToolTip
    Friend WithEvents txtIpAddress_No As System.Windows.Forms.TextBox
    Friend WithEvents lblIpAddress_Acs As System.Windows.Forms.Label
    Friend WithEvents timerFocus As System.Windows.Forms.Timer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.grpServerSetting = New System.Windows.Forms.GroupBox()
        Me.lblIpAddress_Acs = New System.Windows.Forms.Label()
        Me.txtIpAddress_No = New System.Windows.Forms.TextBox()
        Me.lblLimitNumber = New System.Windows.Forms.Label()
        Me.txtFtpPortNumber_No = New System.Windows.Forms.TextBox()
        Me.txtFtpPassword_No = New System.Windows.Forms.TextBox()
        Me.txtFtpUserId_No = New System.Windows.Forms.TextBox()
        Me.txtFtpFilePath_No = New System.Windows.Forms.TextBox()
        Me.btnSelect_AcsD = New System.Windows.Forms.Button()
        Me.lblFtpPortNumber_Acs = New System.Windows.Forms.Label()
        Me.lblFtpPassword_Acs = New System.Windows.Forms.Label()
        Me.chkAnonymous_Acs = New System.Windows.Forms.CheckBox()
        Me.lblFtpUserId_Acs = New System.Windows.Forms.Label()
        Me.lblFtpFilePath_Acs = New System.Windows.Forms.Label()
        Me.chkProxy_Acs = New System.Windows.Forms.CheckBox()
        Me.chkPasvMode_Acs = New System.Windows.Forms.CheckBox()
        Me.ttpServerSetting = New System.Windows.Forms.ToolTip(Me.components)
        Me.timerFocus = New System.Windows.Forms.Timer(Me.components)
        Me.grpServerSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpServerSetting
        '
        Me.grpServerSetting.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpServerSetting.Controls.Add(Me.lblIpAddress_Acs)
        Me.grpServerSetting.Controls.Add(Me.txtIpAddress_No)
        Me.grpServerSetting.Controls.Add(Me.lblLimitNumber)
        Me.grpServerSetting.Controls.Add(Me.txtFtpPortNumber_No)
        Me.grpServerSetting.Controls.Add(Me.txtFtpPassword_No)
        Me.grpServerSetting.Controls.Add(Me.txtFtpUserId_No)
        Me.grpServerSetting.Controls.Add(Me.txtFtpFilePath_No)
        Me.grpServerSetting.Controls.Add(Me.btnSelect_AcsD)
        Me.grpServerSetting.Controls.Add(Me.lblFtpPortNumber_Acs)
        Me.grpServerSetting.Controls.Add(Me.lblFtpPassword_Acs)
        Me.grpServerSetting.Controls.Add(Me.chkAnonymous_Acs)
        Me.grpServerSetting.Controls.Add(Me.lblFtpUserId_Acs)
        Me.grpServerSetting.Controls.Add(Me.lblFtpFilePath_Acs)
        Me.grpServerSetting.Controls.Add(Me.chkProxy_Acs)
        Me.grpServerSetting.Controls.Add(Me.chkPasvMode_Acs)
        Me.grpServerSetting.Location = New System.Drawing.Point(4, 16)
        Me.grpServerSetting.Name = "grpServerSetting"
        Me.grpServerSetting.Size = New System.Drawing.Size(448, 353)
        Me.grpServerSetting.TabIndex = 0
        Me.grpServerSetting.TabStop = False
        Me.grpServerSetting.Text = "サーバ設定"
        '
        'lblIpAddress_Acs
        '
        Me.lblIpAddress_Acs.Location = New System.Drawing.Point(16, 24)
        Me.lblIpAddress_Acs.Name = "lblIpAddress_Acs"
        Me.lblIpAddress_Acs.Size = New System.Drawing.Size(136, 17)
        Me.lblIpAddress_Acs.TabIndex = 0
        Me.lblIpAddress_Acs.Text = "アドレス"
        Me.lblIpAddress_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtIpAddress_No
        '
        Me.txtIpAddress_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIpAddress_No.Location = New System.Drawing.Point(152, 24)
        Me.txtIpAddress_No.Name = "txtIpAddress_No"
        Me.txtIpAddress_No.Size = New System.Drawing.Size(136, 19)
        Me.txtIpAddress_No.TabIndex = 1
        '
        'lblLimitNumber
        '
        Me.lblLimitNumber.Location = New System.Drawing.Point(200, 172)
        Me.lblLimitNumber.Name = "lblLimitNumber"
        Me.lblLimitNumber.Size = New System.Drawing.Size(68, 20)
        Me.lblLimitNumber.TabIndex = 12
        Me.lblLimitNumber.Text = "(1～63353）"
        Me.lblLimitNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFtpPortNumber_No
        '
        Me.txtFtpPortNumber_No.Location = New System.Drawing.Point(152, 172)
        Me.txtFtpPortNumber_No.Name = "txtFtpPortNumber_No"
        Me.txtFtpPortNumber_No.Size = New System.Drawing.Size(50, 19)
        Me.txtFtpPortNumber_No.TabIndex = 11
        '
        'txtFtpPassword_No
        '
        Me.txtFtpPassword_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFtpPassword_No.Location = New System.Drawing.Point(152, 140)
        Me.txtFtpPassword_No.Name = "txtFtpPassword_No"
        Me.txtFtpPassword_No.PasswordChar = "*"c
        Me.txtFtpPassword_No.Size = New System.Drawing.Size(284, 19)
        Me.txtFtpPassword_No.TabIndex = 9
        '
        'txtFtpUserId_No
        '
        Me.txtFtpUserId_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFtpUserId_No.Location = New System.Drawing.Point(152, 112)
        Me.txtFtpUserId_No.Name = "txtFtpUserId_No"
        Me.txtFtpUserId_No.Size = New System.Drawing.Size(284, 19)
        Me.txtFtpUserId_No.TabIndex = 7
        '
        'txtFtpFilePath_No
        '
        Me.txtFtpFilePath_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFtpFilePath_No.Location = New System.Drawing.Point(152, 52)
        Me.txtFtpFilePath_No.Name = "txtFtpFilePath_No"
        Me.txtFtpFilePath_No.Size = New System.Drawing.Size(284, 19)
        Me.txtFtpFilePath_No.TabIndex = 4
        '
        'btnSelect_AcsD
        '
        Me.btnSelect_AcsD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect_AcsD.Location = New System.Drawing.Point(294, 20)
        Me.btnSelect_AcsD.Name = "btnSelect_AcsD"
        Me.btnSelect_AcsD.Size = New System.Drawing.Size(144, 29)
        Me.btnSelect_AcsD.TabIndex = 2
        Me.btnSelect_AcsD.Text = "選択"
        '
        'lblFtpPortNumber_Acs
        '
        Me.lblFtpPortNumber_Acs.Location = New System.Drawing.Point(16, 172)
        Me.lblFtpPortNumber_Acs.Name = "lblFtpPortNumber_Acs"
        Me.lblFtpPortNumber_Acs.Size = New System.Drawing.Size(136, 28)
        Me.lblFtpPortNumber_Acs.TabIndex = 10
        Me.lblFtpPortNumber_Acs.Text = "ポート"
        Me.lblFtpPortNumber_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFtpPassword_Acs
        '
        Me.lblFtpPassword_Acs.Location = New System.Drawing.Point(16, 144)
        Me.lblFtpPassword_Acs.Name = "lblFtpPassword_Acs"
        Me.lblFtpPassword_Acs.Size = New System.Drawing.Size(136, 16)
        Me.lblFtpPassword_Acs.TabIndex = 8
        Me.lblFtpPassword_Acs.Text = "パスワード"
        Me.lblFtpPassword_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkAnonymous_Acs
        '
        Me.chkAnonymous_Acs.Location = New System.Drawing.Point(152, 84)
        Me.chkAnonymous_Acs.Name = "chkAnonymous_Acs"
        Me.chkAnonymous_Acs.Size = New System.Drawing.Size(104, 28)
        Me.chkAnonymous_Acs.TabIndex = 5
        Me.chkAnonymous_Acs.Text = "アノニマス"
        '
        'lblFtpUserId_Acs
        '
        Me.lblFtpUserId_Acs.Location = New System.Drawing.Point(16, 116)
        Me.lblFtpUserId_Acs.Name = "lblFtpUserId_Acs"
        Me.lblFtpUserId_Acs.Size = New System.Drawing.Size(136, 16)
        Me.lblFtpUserId_Acs.TabIndex = 6
        Me.lblFtpUserId_Acs.Text = "アカウント"
        Me.lblFtpUserId_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFtpFilePath_Acs
        '
        Me.lblFtpFilePath_Acs.Location = New System.Drawing.Point(16, 52)
        Me.lblFtpFilePath_Acs.Name = "lblFtpFilePath_Acs"
        Me.lblFtpFilePath_Acs.Size = New System.Drawing.Size(136, 17)
        Me.lblFtpFilePath_Acs.TabIndex = 3
        Me.lblFtpFilePath_Acs.Text = "パス"
        Me.lblFtpFilePath_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkProxy_Acs
        '
        Me.chkProxy_Acs.Location = New System.Drawing.Point(152, 208)
        Me.chkProxy_Acs.Name = "chkProxy_Acs"
        Me.chkProxy_Acs.Size = New System.Drawing.Size(116, 20)
        Me.chkProxy_Acs.TabIndex = 13
        Me.chkProxy_Acs.Text = "プロキシ"
        '
        'chkPasvMode_Acs
        '
        Me.chkPasvMode_Acs.Location = New System.Drawing.Point(152, 236)
        Me.chkPasvMode_Acs.Name = "chkPasvMode_Acs"
        Me.chkPasvMode_Acs.Size = New System.Drawing.Size(116, 20)
        Me.chkPasvMode_Acs.TabIndex = 14
        Me.chkPasvMode_Acs.Text = "パッシブ"
        '
        'ServerSettingPanel
        '
        Me.Controls.Add(Me.grpServerSetting)
        Me.Name = "ServerSettingPanel"
        Me.Size = New System.Drawing.Size(456, 369)
        Me.grpServerSetting.ResumeLayout(False)
        Me.grpServerSetting.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
