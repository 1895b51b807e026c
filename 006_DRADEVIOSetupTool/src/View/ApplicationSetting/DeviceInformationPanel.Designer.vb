Namespace View.ApplicationSetting
Partial Class DeviceInformationPanel
    Inherits SettingPanelBase

#Region " Windows フォーム デザイナで生成されたコード "

	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.grpDeviceInfo = New System.Windows.Forms.GroupBox()
		Me.lblDefault_Acs = New System.Windows.Forms.Label()
		Me.cmbDefault_No = New System.Windows.Forms.ComboBox()
		Me.lblTitleMax = New System.Windows.Forms.Label()
		Me.txtButtonName_No = New System.Windows.Forms.TextBox()
		Me.lblButtonName_Acs = New System.Windows.Forms.Label()
		Me.txtNickName_No = New System.Windows.Forms.TextBox()
		Me.lblNickName_Acs = New System.Windows.Forms.Label()
		Me.txtModelName_No = New System.Windows.Forms.TextBox()
		Me.lblModelName_Acs = New System.Windows.Forms.Label()
		Me.txtIp_No = New System.Windows.Forms.TextBox()
		Me.lblIp_Acs = New System.Windows.Forms.Label()
		Me.rdoRightFaxPage = New System.Windows.Forms.RadioButton()
		Me.rdoNormalPage = New System.Windows.Forms.RadioButton()
		Me.lblDefaultPage = New System.Windows.Forms.Label()
		Me.rdoProhibit = New System.Windows.Forms.RadioButton()
		Me.rdoNoProhibit = New System.Windows.Forms.RadioButton()
		Me.lblProhibitMailAddress = New System.Windows.Forms.Label()
		Me.pnlDefaultPage = New System.Windows.Forms.Panel()
		Me.pnlProhibitMailAddress = New System.Windows.Forms.Panel()
		Me.grpDeviceInfo.SuspendLayout()
		Me.pnlDefaultPage.SuspendLayout()
		Me.pnlProhibitMailAddress.SuspendLayout()
		Me.SuspendLayout()
		'
		'grpDeviceInfo
		'
		Me.grpDeviceInfo.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right))
		Me.grpDeviceInfo.Controls.Add(Me.lblDefault_Acs)
		Me.grpDeviceInfo.Controls.Add(Me.cmbDefault_No)
		Me.grpDeviceInfo.Controls.Add(Me.lblTitleMax)
		Me.grpDeviceInfo.Controls.Add(Me.txtButtonName_No)
		Me.grpDeviceInfo.Controls.Add(Me.lblButtonName_Acs)
		Me.grpDeviceInfo.Controls.Add(Me.txtNickName_No)
		Me.grpDeviceInfo.Controls.Add(Me.lblNickName_Acs)
		Me.grpDeviceInfo.Controls.Add(Me.txtModelName_No)
		Me.grpDeviceInfo.Controls.Add(Me.lblModelName_Acs)
		Me.grpDeviceInfo.Controls.Add(Me.txtIp_No)
		Me.grpDeviceInfo.Controls.Add(Me.lblIp_Acs)
		Me.grpDeviceInfo.Location = New System.Drawing.Point(4, 16)
		Me.grpDeviceInfo.Name = "grpDeviceInfo"
		Me.grpDeviceInfo.Size = New System.Drawing.Size(380, 200)
		Me.grpDeviceInfo.TabIndex = 0
		Me.grpDeviceInfo.TabStop = False
		Me.grpDeviceInfo.Text = "デバイス情報"
		'
		'lblDefault_Acs
		'
		Me.lblDefault_Acs.Location = New System.Drawing.Point(13, 160)
		Me.lblDefault_Acs.Name = "lblDefault_Acs"
		Me.lblDefault_Acs.Size = New System.Drawing.Size(124, 32)
		Me.lblDefault_Acs.TabIndex = 9
		Me.lblDefault_Acs.Text = "デフォルトファックス"
		Me.lblDefault_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cmbDefault_No
		'
		Me.cmbDefault_No.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right))
		Me.cmbDefault_No.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbDefault_No.Location = New System.Drawing.Point(140, 165)
		Me.cmbDefault_No.Name = "cmbDefault_No"
		Me.cmbDefault_No.Size = New System.Drawing.Size(231, 20)
		Me.cmbDefault_No.TabIndex = 10
		'
		'lblTitleMax
		'
		Me.lblTitleMax.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
		Me.lblTitleMax.Location = New System.Drawing.Point(256, 131)
		Me.lblTitleMax.Name = "lblTitleMax"
		Me.lblTitleMax.Size = New System.Drawing.Size(120, 16)
		Me.lblTitleMax.TabIndex = 8
		Me.lblTitleMax.Text = "(半角8文字)"
		Me.lblTitleMax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtButtonName_No
		'
		Me.txtButtonName_No.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right))
		Me.txtButtonName_No.Location = New System.Drawing.Point(140, 129)
		Me.txtButtonName_No.Name = "txtButtonName_No"
		Me.txtButtonName_No.Size = New System.Drawing.Size(112, 19)
		Me.txtButtonName_No.TabIndex = 7
		'
		'lblButtonName_Acs
		'
		Me.lblButtonName_Acs.Location = New System.Drawing.Point(13, 124)
		Me.lblButtonName_Acs.Name = "lblButtonName_Acs"
		Me.lblButtonName_Acs.Size = New System.Drawing.Size(124, 32)
		Me.lblButtonName_Acs.TabIndex = 6
		Me.lblButtonName_Acs.Text = "Appタブ名"
		Me.lblButtonName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtNickName_No
		'
		Me.txtNickName_No.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right))
		Me.txtNickName_No.Location = New System.Drawing.Point(140, 93)
		Me.txtNickName_No.Name = "txtNickName_No"
		Me.txtNickName_No.ReadOnly = True
		Me.txtNickName_No.Size = New System.Drawing.Size(232, 19)
		Me.txtNickName_No.TabIndex = 5
		'
		'lblNickName_Acs
		'
		Me.lblNickName_Acs.Location = New System.Drawing.Point(13, 93)
		Me.lblNickName_Acs.Name = "lblNickName_Acs"
		Me.lblNickName_Acs.Size = New System.Drawing.Size(124, 18)
		Me.lblNickName_Acs.TabIndex = 4
		Me.lblNickName_Acs.Text = "ニックネーム"
		Me.lblNickName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtModelName_No
		'
		Me.txtModelName_No.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right))
		Me.txtModelName_No.Location = New System.Drawing.Point(140, 57)
		Me.txtModelName_No.Name = "txtModelName_No"
		Me.txtModelName_No.ReadOnly = True
		Me.txtModelName_No.Size = New System.Drawing.Size(232, 19)
		Me.txtModelName_No.TabIndex = 3
		'
		'lblModelName_Acs
		'
		Me.lblModelName_Acs.Location = New System.Drawing.Point(13, 57)
		Me.lblModelName_Acs.Name = "lblModelName_Acs"
		Me.lblModelName_Acs.Size = New System.Drawing.Size(124, 18)
		Me.lblModelName_Acs.TabIndex = 2
		Me.lblModelName_Acs.Text = "モデル名"
		Me.lblModelName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtIp_No
		'
		Me.txtIp_No.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right))
		Me.txtIp_No.Location = New System.Drawing.Point(140, 24)
		Me.txtIp_No.Name = "txtIp_No"
		Me.txtIp_No.ReadOnly = True
		Me.txtIp_No.Size = New System.Drawing.Size(232, 19)
		Me.txtIp_No.TabIndex = 1
		'
		'lblIp_Acs
		'
		Me.lblIp_Acs.Location = New System.Drawing.Point(13, 24)
		Me.lblIp_Acs.Name = "lblIp_Acs"
		Me.lblIp_Acs.Size = New System.Drawing.Size(124, 18)
		Me.lblIp_Acs.TabIndex = 0
		Me.lblIp_Acs.Text = "アドレス"
		Me.lblIp_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'rdoRightFaxPage
		'
		Me.rdoRightFaxPage.AutoSize = True
		Me.rdoRightFaxPage.Location = New System.Drawing.Point(225, 9)
		Me.rdoRightFaxPage.Name = "rdoRightFaxPage"
		Me.rdoRightFaxPage.Size = New System.Drawing.Size(98, 16)
		Me.rdoRightFaxPage.TabIndex = 1
		Me.rdoRightFaxPage.TabStop = True
		Me.rdoRightFaxPage.Text = "RightFax Page"
		Me.rdoRightFaxPage.UseVisualStyleBackColor = True
		Me.rdoRightFaxPage.Visible = False
		'
		'rdoNormalPage
		'
		Me.rdoNormalPage.AutoSize = True
		Me.rdoNormalPage.Location = New System.Drawing.Point(225, 31)
		Me.rdoNormalPage.Name = "rdoNormalPage"
		Me.rdoNormalPage.Size = New System.Drawing.Size(142, 16)
		Me.rdoNormalPage.TabIndex = 2
		Me.rdoNormalPage.TabStop = True
		Me.rdoNormalPage.Text = "Normal Scan/Fax Page"
		Me.rdoNormalPage.UseVisualStyleBackColor = True
		Me.rdoNormalPage.Visible = False
		'
		'lblDefaultPage
		'
		Me.lblDefaultPage.AutoSize = True
		Me.lblDefaultPage.Location = New System.Drawing.Point(4, 9)
		Me.lblDefaultPage.Name = "lblDefaultPage"
		Me.lblDefaultPage.Size = New System.Drawing.Size(152, 12)
		Me.lblDefaultPage.TabIndex = 3
		Me.lblDefaultPage.Text = "Default for Scan/Fax Button"
		Me.lblDefaultPage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblDefaultPage.Visible = False
		'
		'rdoProhibit
		'
		Me.rdoProhibit.AutoSize = True
		Me.rdoProhibit.Location = New System.Drawing.Point(226, 30)
		Me.rdoProhibit.Name = "rdoProhibit"
		Me.rdoProhibit.Size = New System.Drawing.Size(146, 16)
		Me.rdoProhibit.TabIndex = 5
		Me.rdoProhibit.TabStop = True
		Me.rdoProhibit.Text = "Prohibit E-Mail Address"
		Me.rdoProhibit.UseVisualStyleBackColor = True
		Me.rdoProhibit.Visible = False
		'
		'rdoNoProhibit
		'
		Me.rdoNoProhibit.AutoSize = True
		Me.rdoNoProhibit.Location = New System.Drawing.Point(226, 8)
		Me.rdoNoProhibit.Name = "rdoNoProhibit"
		Me.rdoNoProhibit.Size = New System.Drawing.Size(167, 16)
		Me.rdoNoProhibit.TabIndex = 4
		Me.rdoNoProhibit.TabStop = True
		Me.rdoNoProhibit.Text = "Not prohibit E-Mail Address"
		Me.rdoNoProhibit.UseVisualStyleBackColor = True
		Me.rdoNoProhibit.Visible = False
		'
		'lblProhibitMailAddress
		'
		Me.lblProhibitMailAddress.AutoSize = True
		Me.lblProhibitMailAddress.Location = New System.Drawing.Point(3, 8)
		Me.lblProhibitMailAddress.Name = "lblProhibitMailAddress"
		Me.lblProhibitMailAddress.Size = New System.Drawing.Size(132, 12)
		Me.lblProhibitMailAddress.TabIndex = 6
		Me.lblProhibitMailAddress.Text = "Prohibit E-Mail Address "
		Me.lblProhibitMailAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblProhibitMailAddress.Visible = False
		'
		'pnlDefaultPage
		'
		Me.pnlDefaultPage.Controls.Add(Me.rdoNormalPage)
		Me.pnlDefaultPage.Controls.Add(Me.rdoRightFaxPage)
		Me.pnlDefaultPage.Controls.Add(Me.lblDefaultPage)
		Me.pnlDefaultPage.Location = New System.Drawing.Point(4, 222)
		Me.pnlDefaultPage.Name = "pnlDefaultPage"
		Me.pnlDefaultPage.Size = New System.Drawing.Size(381, 53)
		Me.pnlDefaultPage.TabIndex = 7
		Me.pnlDefaultPage.Visible = False
		'
		'pnlProhibitMailAddress
		'
		Me.pnlProhibitMailAddress.Controls.Add(Me.lblProhibitMailAddress)
		Me.pnlProhibitMailAddress.Controls.Add(Me.rdoNoProhibit)
		Me.pnlProhibitMailAddress.Controls.Add(Me.rdoProhibit)
		Me.pnlProhibitMailAddress.Location = New System.Drawing.Point(3, 281)
		Me.pnlProhibitMailAddress.Name = "pnlProhibitMailAddress"
		Me.pnlProhibitMailAddress.Size = New System.Drawing.Size(381, 53)
		Me.pnlProhibitMailAddress.TabIndex = 8
		Me.pnlProhibitMailAddress.Visible = False
		'
		'DeviceInformationPanel
		'
		Me.Controls.Add(Me.pnlProhibitMailAddress)
		Me.Controls.Add(Me.pnlDefaultPage)
		Me.Controls.Add(Me.grpDeviceInfo)
		Me.Name = "DeviceInformationPanel"
		Me.Size = New System.Drawing.Size(388, 372)
		Me.grpDeviceInfo.ResumeLayout(False)
		Me.grpDeviceInfo.PerformLayout()
		Me.pnlDefaultPage.ResumeLayout(False)
		Me.pnlDefaultPage.PerformLayout()
		Me.pnlProhibitMailAddress.ResumeLayout(False)
		Me.pnlProhibitMailAddress.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents grpDeviceInfo As System.Windows.Forms.GroupBox
	Friend WithEvents txtNickName_No As System.Windows.Forms.TextBox
	Friend WithEvents lblNickName_Acs As System.Windows.Forms.Label
	Friend WithEvents txtModelName_No As System.Windows.Forms.TextBox
	Friend WithEvents lblModelName_Acs As System.Windows.Forms.Label
	Friend WithEvents txtIp_No As System.Windows.Forms.TextBox
	Friend WithEvents lblIp_Acs As System.Windows.Forms.Label
	Friend WithEvents lblTitleMax As System.Windows.Forms.Label
	Friend WithEvents cmbDefault_No As System.Windows.Forms.ComboBox
	Friend WithEvents lblDefault_Acs As System.Windows.Forms.Label
	Friend WithEvents txtButtonName_No As System.Windows.Forms.TextBox
	Friend WithEvents rdoRightFaxPage As System.Windows.Forms.RadioButton
	Friend WithEvents rdoNormalPage As System.Windows.Forms.RadioButton
	Friend WithEvents lblDefaultPage As System.Windows.Forms.Label
	Friend WithEvents rdoProhibit As System.Windows.Forms.RadioButton
	Friend WithEvents rdoNoProhibit As System.Windows.Forms.RadioButton
	Friend WithEvents lblProhibitMailAddress As System.Windows.Forms.Label
	Friend WithEvents pnlDefaultPage As System.Windows.Forms.Panel
	Friend WithEvents pnlProhibitMailAddress As System.Windows.Forms.Panel
	Friend WithEvents lblButtonName_Acs As System.Windows.Forms.Label
#End Region

End Class
End Namespace
