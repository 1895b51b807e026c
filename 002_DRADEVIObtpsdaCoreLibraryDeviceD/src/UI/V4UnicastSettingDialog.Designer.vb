Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class V4UnicastSettingDialog
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblDescription = New System.Windows.Forms.Label
        Me.grpAddress = New System.Windows.Forms.GroupBox
        Me.txtIPTo = New System.Windows.Forms.TextBox
        Me.lblPortRange = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.lblPort = New System.Windows.Forms.Label
        Me.txtIPToHead = New System.Windows.Forms.TextBox
        Me.lblSubnet = New System.Windows.Forms.Label
        Me.txtIP = New System.Windows.Forms.TextBox
        Me.lblIP = New System.Windows.Forms.Label
        Me.grpSNMPv1 = New System.Windows.Forms.GroupBox
        Me.txtCommunity = New System.Windows.Forms.TextBox
        Me.lblCommunity = New System.Windows.Forms.Label
        Me.grpSNMPv3 = New System.Windows.Forms.GroupBox
        Me.txtContext = New System.Windows.Forms.TextBox
        Me.lblContextName = New System.Windows.Forms.Label
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.lblDiscovery = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.pnlFooter.SuspendLayout()
        Me.grpAddress.SuspendLayout()
        Me.grpSNMPv1.SuspendLayout()
        Me.grpSNMPv3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFooter
        '
        Me.pnlFooter.Controls.Add(Me.lnkHelp)
        Me.pnlFooter.Controls.Add(Me.btnCancel)
        Me.pnlFooter.Controls.Add(Me.btnOK)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 293)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(472, 40)
        Me.pnlFooter.TabIndex = 4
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
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(356, 9)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 26)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnOK.Location = New System.Drawing.Point(244, 9)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 26)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(3, 9)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(453, 12)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "IPv4 ユニキャスト検索設定"
        '
        'grpAddress
        '
        Me.grpAddress.Controls.Add(Me.txtIPTo)
        Me.grpAddress.Controls.Add(Me.lblPortRange)
        Me.grpAddress.Controls.Add(Me.txtPort)
        Me.grpAddress.Controls.Add(Me.lblPort)
        Me.grpAddress.Controls.Add(Me.txtIPToHead)
        Me.grpAddress.Controls.Add(Me.lblSubnet)
        Me.grpAddress.Controls.Add(Me.txtIP)
        Me.grpAddress.Controls.Add(Me.lblIP)
        Me.grpAddress.Location = New System.Drawing.Point(5, 24)
        Me.grpAddress.Name = "grpAddress"
        Me.grpAddress.Size = New System.Drawing.Size(457, 113)
        Me.grpAddress.TabIndex = 1
        Me.grpAddress.TabStop = False
        Me.grpAddress.Text = "検索範囲のIPアドレス設定"
        '
        'txtIPTo
        '
        Me.txtIPTo.Location = New System.Drawing.Point(325, 48)
        Me.txtIPTo.Name = "txtIPTo"
        Me.txtIPTo.Size = New System.Drawing.Size(32, 19)
        Me.txtIPTo.TabIndex = 4
        Me.txtIPTo.Text = "255"
        '
        'lblPortRange
        '
        Me.lblPortRange.Location = New System.Drawing.Point(320, 83)
        Me.lblPortRange.Name = "lblPortRange"
        Me.lblPortRange.Size = New System.Drawing.Size(88, 23)
        Me.lblPortRange.TabIndex = 7
        Me.lblPortRange.Text = "(1-65535)"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(257, 80)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(55, 19)
        Me.txtPort.TabIndex = 6
        Me.txtPort.Text = ""
        '
        'lblPort
        '
        Me.lblPort.Location = New System.Drawing.Point(15, 80)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(233, 23)
        Me.lblPort.TabIndex = 5
        Me.lblPort.Text = "ポート番号"
        '
        'txtIPToHead
        '
        Me.txtIPToHead.Location = New System.Drawing.Point(257, 48)
        Me.txtIPToHead.Name = "txtIPToHead"
        Me.txtIPToHead.ReadOnly = True
        Me.txtIPToHead.Size = New System.Drawing.Size(63, 19)
        Me.txtIPToHead.TabIndex = 3
        Me.txtIPToHead.Text = ""
        '
        'lblSubnet
        '
        Me.lblSubnet.Location = New System.Drawing.Point(15, 48)
        Me.lblSubnet.Name = "lblSubnet"
        Me.lblSubnet.Size = New System.Drawing.Size(233, 23)
        Me.lblSubnet.TabIndex = 2
        Me.lblSubnet.Text = "終了アドレス"
        '
        'txtIP
        '
        Me.txtIP.Location = New System.Drawing.Point(257, 18)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.TabIndex = 1
        Me.txtIP.Text = ""
        '
        'lblIP
        '
        Me.lblIP.Location = New System.Drawing.Point(15, 21)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(233, 23)
        Me.lblIP.TabIndex = 0
        Me.lblIP.Text = "開始アドレス(&I)"
        '
        'grpSNMPv1
        '
        Me.grpSNMPv1.Controls.Add(Me.txtCommunity)
        Me.grpSNMPv1.Controls.Add(Me.lblCommunity)
        Me.grpSNMPv1.Location = New System.Drawing.Point(5, 147)
        Me.grpSNMPv1.Name = "grpSNMPv1"
        Me.grpSNMPv1.Size = New System.Drawing.Size(457, 48)
        Me.grpSNMPv1.TabIndex = 2
        Me.grpSNMPv1.TabStop = False
        Me.grpSNMPv1.Text = "SNMP V1/V2 検索設定"
        '
        'txtCommunity
        '
        Me.txtCommunity.Location = New System.Drawing.Point(257, 16)
        Me.txtCommunity.Name = "txtCommunity"
        Me.txtCommunity.Size = New System.Drawing.Size(191, 19)
        Me.txtCommunity.TabIndex = 1
        Me.txtCommunity.Text = ""
        '
        'lblCommunity
        '
        Me.lblCommunity.Location = New System.Drawing.Point(16, 16)
        Me.lblCommunity.Name = "lblCommunity"
        Me.lblCommunity.Size = New System.Drawing.Size(224, 23)
        Me.lblCommunity.TabIndex = 0
        Me.lblCommunity.Text = "Read Community Name(&R):"
        '
        'grpSNMPv3
        '
        Me.grpSNMPv3.Controls.Add(Me.txtContext)
        Me.grpSNMPv3.Controls.Add(Me.lblContextName)
        Me.grpSNMPv3.Controls.Add(Me.txtUsername)
        Me.grpSNMPv3.Controls.Add(Me.lblDiscovery)
        Me.grpSNMPv3.Location = New System.Drawing.Point(5, 207)
        Me.grpSNMPv3.Name = "grpSNMPv3"
        Me.grpSNMPv3.Size = New System.Drawing.Size(457, 71)
        Me.grpSNMPv3.TabIndex = 3
        Me.grpSNMPv3.TabStop = False
        Me.grpSNMPv3.Text = "SNMP V3 検索設定"
        '
        'txtContext
        '
        Me.txtContext.Location = New System.Drawing.Point(257, 45)
        Me.txtContext.Name = "txtContext"
        Me.txtContext.Size = New System.Drawing.Size(191, 19)
        Me.txtContext.TabIndex = 3
        Me.txtContext.Text = ""
        '
        'lblContextName
        '
        Me.lblContextName.Location = New System.Drawing.Point(16, 40)
        Me.lblContextName.Name = "lblContextName"
        Me.lblContextName.Size = New System.Drawing.Size(216, 23)
        Me.lblContextName.TabIndex = 2
        Me.lblContextName.Text = "Context Name(&C):"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(257, 16)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(191, 19)
        Me.txtUsername.TabIndex = 1
        Me.txtUsername.Text = ""
        '
        'lblDiscovery
        '
        Me.lblDiscovery.Location = New System.Drawing.Point(16, 16)
        Me.lblDiscovery.Name = "lblDiscovery"
        Me.lblDiscovery.Size = New System.Drawing.Size(216, 23)
        Me.lblDiscovery.TabIndex = 0
        Me.lblDiscovery.Text = "Discovery User Name(&D):"
        '
        'V4UnicastSettingDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(472, 333)
        Me.Controls.Add(Me.grpSNMPv3)
        Me.Controls.Add(Me.grpSNMPv1)
        Me.Controls.Add(Me.grpAddress)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.pnlFooter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/DM_devSearch.html#V4UN")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "V4UnicastSettingDialog"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "装置検索設定"
        Me.pnlFooter.ResumeLayout(False)
        Me.grpAddress.ResumeLayout(False)
        Me.grpSNMPv1.ResumeLayout(False)
        Me.grpSNMPv3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents grpAddress As System.Windows.Forms.GroupBox
    Friend WithEvents grpSNMPv1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpSNMPv3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Friend WithEvents lblSubnet As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents lblCommunity As System.Windows.Forms.Label
    Friend WithEvents lblDiscovery As System.Windows.Forms.Label
    Friend WithEvents lblContextName As System.Windows.Forms.Label
    Friend WithEvents lblPortRange As System.Windows.Forms.Label
    Friend WithEvents txtCommunity As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtContext As System.Windows.Forms.TextBox
    Friend WithEvents txtIPToHead As System.Windows.Forms.TextBox
    Friend WithEvents txtIPTo As System.Windows.Forms.TextBox
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

End Class
End Namespace
