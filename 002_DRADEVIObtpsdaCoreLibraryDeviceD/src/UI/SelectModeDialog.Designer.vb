Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectModeDialog
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents grpMode As System.Windows.Forms.GroupBox
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents rdoIpv4Broadcast As System.Windows.Forms.RadioButton
    Friend WithEvents rdoIpv4Unicast As System.Windows.Forms.RadioButton
    Friend WithEvents rdoIpv6Multicast As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblDescription = New System.Windows.Forms.Label
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.grpMode = New System.Windows.Forms.GroupBox
        Me.rdoIpv6Multicast = New System.Windows.Forms.RadioButton
        Me.rdoIpv4Unicast = New System.Windows.Forms.RadioButton
        Me.rdoIpv4Broadcast = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.pnlFooter.SuspendLayout()
        Me.grpMode.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(8, 8)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(248, 23)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "検索方法を選択して下さい。"
        '
        'pnlFooter
        '
        Me.pnlFooter.Controls.Add(Me.lnkHelp)
        Me.pnlFooter.Controls.Add(Me.btnCancel)
        Me.pnlFooter.Controls.Add(Me.btnOK)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 173)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(372, 40)
        Me.pnlFooter.TabIndex = 1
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
        Me.btnCancel.Location = New System.Drawing.Point(256, 11)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 26)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(144, 11)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 26)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'grpMode
        '
        Me.grpMode.Controls.Add(Me.rdoIpv6Multicast)
        Me.grpMode.Controls.Add(Me.rdoIpv4Unicast)
        Me.grpMode.Controls.Add(Me.rdoIpv4Broadcast)
        Me.grpMode.Location = New System.Drawing.Point(8, 29)
        Me.grpMode.Name = "grpMode"
        Me.grpMode.Size = New System.Drawing.Size(352, 139)
        Me.grpMode.TabIndex = 2
        Me.grpMode.TabStop = False
        Me.grpMode.Text = "検索方法"
        '
        'rdoIpv6Multicast
        '
        Me.rdoIpv6Multicast.Location = New System.Drawing.Point(16, 96)
        Me.rdoIpv6Multicast.Name = "rdoIpv6Multicast"
        Me.rdoIpv6Multicast.Size = New System.Drawing.Size(320, 24)
        Me.rdoIpv6Multicast.TabIndex = 2
        Me.rdoIpv6Multicast.Text = "IPv6 マルチキャスト"
        '
        'rdoIpv4Unicast
        '
        Me.rdoIpv4Unicast.Location = New System.Drawing.Point(16, 56)
        Me.rdoIpv4Unicast.Name = "rdoIpv4Unicast"
        Me.rdoIpv4Unicast.Size = New System.Drawing.Size(320, 24)
        Me.rdoIpv4Unicast.TabIndex = 1
        Me.rdoIpv4Unicast.Text = "IPv4 ユニキャスト"
        '
        'rdoIpv4Broadcast
        '
        Me.rdoIpv4Broadcast.Checked = True
        Me.rdoIpv4Broadcast.Location = New System.Drawing.Point(16, 16)
        Me.rdoIpv4Broadcast.Name = "rdoIpv4Broadcast"
        Me.rdoIpv4Broadcast.Size = New System.Drawing.Size(320, 24)
        Me.rdoIpv4Broadcast.TabIndex = 0
        Me.rdoIpv4Broadcast.TabStop = True
        Me.rdoIpv4Broadcast.Text = "IPv4 ブロードキャスト"
        '
        'SelectModeDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(372, 213)
        Me.Controls.Add(Me.grpMode)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.lblDescription)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/DM_devSearch.html#Select")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectModeDialog"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "装置検索設定"
        Me.pnlFooter.ResumeLayout(False)
        Me.grpMode.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
