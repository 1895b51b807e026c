Namespace View
Partial Class IpAddressEditView
    Inherits BaseForm

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            Call myDestructer()

            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents grpIpEdit As System.Windows.Forms.GroupBox
    Friend WithEvents lklIpEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPeriod1 As System.Windows.Forms.Label
    Friend WithEvents lblEndIp_Acs As System.Windows.Forms.Label
    Friend WithEvents txtEndIp4_No As System.Windows.Forms.TextBox
    Friend WithEvents txtEndIp3_No As System.Windows.Forms.TextBox
    Friend WithEvents txtEndIp2_No As System.Windows.Forms.TextBox
    Friend WithEvents txtEndIp1_No As System.Windows.Forms.TextBox
    Friend WithEvents txtStartIp4_No As System.Windows.Forms.TextBox
    Friend WithEvents txtStartIp3_No As System.Windows.Forms.TextBox
    Friend WithEvents txtStartIp2_No As System.Windows.Forms.TextBox
    Friend WithEvents txtStartIp1_No As System.Windows.Forms.TextBox
    Friend WithEvents lblStartIp_Acs As System.Windows.Forms.Label
    Friend WithEvents btnOk_Acs As System.Windows.Forms.Button
    Friend WithEvents btnCancel_Acs As System.Windows.Forms.Button
    Friend WithEvents lblPeriod6 As System.Windows.Forms.Label
    Friend WithEvents lblPeriod5 As System.Windows.Forms.Label
    Friend WithEvents lblPeriod4 As System.Windows.Forms.Label
    Friend WithEvents lblPeriod3 As System.Windows.Forms.Label
    Friend WithEvents lblPeriod2 As System.Windows.Forms.Label
    Friend WithEvents ttpIpEditor As System.Windows.Forms.ToolTip
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    'メモ:  以下のプロシージャは Windows フォーム デザイナで必要です。
    'このプロシージャは、Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grpIpEdit = New System.Windows.Forms.GroupBox
        Me.lblPeriod6 = New System.Windows.Forms.Label
        Me.lblPeriod5 = New System.Windows.Forms.Label
        Me.lblPeriod4 = New System.Windows.Forms.Label
        Me.lblPeriod3 = New System.Windows.Forms.Label
        Me.lblPeriod2 = New System.Windows.Forms.Label
        Me.lblPeriod1 = New System.Windows.Forms.Label
        Me.lblEndIp_Acs = New System.Windows.Forms.Label
        Me.txtEndIp4_No = New System.Windows.Forms.TextBox
        Me.txtEndIp3_No = New System.Windows.Forms.TextBox
        Me.txtEndIp2_No = New System.Windows.Forms.TextBox
        Me.txtEndIp1_No = New System.Windows.Forms.TextBox
        Me.txtStartIp4_No = New System.Windows.Forms.TextBox
        Me.txtStartIp3_No = New System.Windows.Forms.TextBox
        Me.txtStartIp2_No = New System.Windows.Forms.TextBox
        Me.txtStartIp1_No = New System.Windows.Forms.TextBox
        Me.lblStartIp_Acs = New System.Windows.Forms.Label
        Me.btnOk_Acs = New System.Windows.Forms.Button
        Me.btnCancel_Acs = New System.Windows.Forms.Button
        Me.lklIpEdit = New System.Windows.Forms.LinkLabel
        Me.ttpIpEditor = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.grpIpEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpIpEdit
        '
        Me.grpIpEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpIpEdit.Controls.Add(Me.lblPeriod6)
        Me.grpIpEdit.Controls.Add(Me.lblPeriod5)
        Me.grpIpEdit.Controls.Add(Me.lblPeriod4)
        Me.grpIpEdit.Controls.Add(Me.lblPeriod3)
        Me.grpIpEdit.Controls.Add(Me.lblPeriod2)
        Me.grpIpEdit.Controls.Add(Me.lblPeriod1)
        Me.grpIpEdit.Controls.Add(Me.lblEndIp_Acs)
        Me.grpIpEdit.Controls.Add(Me.txtEndIp4_No)
        Me.grpIpEdit.Controls.Add(Me.txtEndIp3_No)
        Me.grpIpEdit.Controls.Add(Me.txtEndIp2_No)
        Me.grpIpEdit.Controls.Add(Me.txtEndIp1_No)
        Me.grpIpEdit.Controls.Add(Me.txtStartIp4_No)
        Me.grpIpEdit.Controls.Add(Me.txtStartIp3_No)
        Me.grpIpEdit.Controls.Add(Me.txtStartIp2_No)
        Me.grpIpEdit.Controls.Add(Me.txtStartIp1_No)
        Me.grpIpEdit.Controls.Add(Me.lblStartIp_Acs)
        Me.grpIpEdit.Location = New System.Drawing.Point(8, 4)
        Me.grpIpEdit.Name = "grpIpEdit"
        Me.grpIpEdit.Size = New System.Drawing.Size(404, 104)
        Me.grpIpEdit.TabIndex = 0
        Me.grpIpEdit.TabStop = False
        Me.grpIpEdit.Text = "The range of the IP address to search."
        '
        'lblPeriod6
        '
        Me.lblPeriod6.Location = New System.Drawing.Point(360, 52)
        Me.lblPeriod6.Name = "lblPeriod6"
        Me.lblPeriod6.Size = New System.Drawing.Size(8, 12)
        Me.lblPeriod6.TabIndex = 15
        Me.lblPeriod6.Text = "."
        '
        'lblPeriod5
        '
        Me.lblPeriod5.Location = New System.Drawing.Point(324, 52)
        Me.lblPeriod5.Name = "lblPeriod5"
        Me.lblPeriod5.Size = New System.Drawing.Size(8, 12)
        Me.lblPeriod5.TabIndex = 14
        Me.lblPeriod5.Text = "."
        '
        'lblPeriod4
        '
        Me.lblPeriod4.Location = New System.Drawing.Point(288, 52)
        Me.lblPeriod4.Name = "lblPeriod4"
        Me.lblPeriod4.Size = New System.Drawing.Size(8, 12)
        Me.lblPeriod4.TabIndex = 13
        Me.lblPeriod4.Text = "."
        '
        'lblPeriod3
        '
        Me.lblPeriod3.Location = New System.Drawing.Point(164, 52)
        Me.lblPeriod3.Name = "lblPeriod3"
        Me.lblPeriod3.Size = New System.Drawing.Size(8, 12)
        Me.lblPeriod3.TabIndex = 12
        Me.lblPeriod3.Text = "."
        '
        'lblPeriod2
        '
        Me.lblPeriod2.Location = New System.Drawing.Point(128, 52)
        Me.lblPeriod2.Name = "lblPeriod2"
        Me.lblPeriod2.Size = New System.Drawing.Size(8, 12)
        Me.lblPeriod2.TabIndex = 11
        Me.lblPeriod2.Text = "."
        '
        'lblPeriod1
        '
        Me.lblPeriod1.Location = New System.Drawing.Point(92, 52)
        Me.lblPeriod1.Name = "lblPeriod1"
        Me.lblPeriod1.Size = New System.Drawing.Size(8, 12)
        Me.lblPeriod1.TabIndex = 10
        Me.lblPeriod1.Text = "."
        '
        'lblEndIp_Acs
        '
        Me.lblEndIp_Acs.Location = New System.Drawing.Point(204, 48)
        Me.lblEndIp_Acs.Name = "lblEndIp_Acs"
        Me.lblEndIp_Acs.Size = New System.Drawing.Size(52, 16)
        Me.lblEndIp_Acs.TabIndex = 9
        Me.lblEndIp_Acs.Text = "- End IP"
        Me.lblEndIp_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEndIp4_No
        '
        Me.txtEndIp4_No.Location = New System.Drawing.Point(368, 44)
        Me.txtEndIp4_No.MaxLength = 3
        Me.txtEndIp4_No.Name = "txtEndIp4_No"
        Me.txtEndIp4_No.Size = New System.Drawing.Size(28, 19)
        Me.txtEndIp4_No.TabIndex = 5
        '
        'txtEndIp3_No
        '
        Me.txtEndIp3_No.Location = New System.Drawing.Point(332, 44)
        Me.txtEndIp3_No.MaxLength = 3
        Me.txtEndIp3_No.Name = "txtEndIp3_No"
        Me.txtEndIp3_No.Size = New System.Drawing.Size(28, 19)
        Me.txtEndIp3_No.TabIndex = 4
        '
        'txtEndIp2_No
        '
        Me.txtEndIp2_No.Location = New System.Drawing.Point(296, 44)
        Me.txtEndIp2_No.MaxLength = 3
        Me.txtEndIp2_No.Name = "txtEndIp2_No"
        Me.txtEndIp2_No.ReadOnly = True
        Me.txtEndIp2_No.Size = New System.Drawing.Size(28, 19)
        Me.txtEndIp2_No.TabIndex = 5
        '
        'txtEndIp1_No
        '
        Me.txtEndIp1_No.Location = New System.Drawing.Point(260, 44)
        Me.txtEndIp1_No.MaxLength = 3
        Me.txtEndIp1_No.Name = "txtEndIp1_No"
        Me.txtEndIp1_No.ReadOnly = True
        Me.txtEndIp1_No.Size = New System.Drawing.Size(28, 19)
        Me.txtEndIp1_No.TabIndex = 4
        '
        'txtStartIp4_No
        '
        Me.txtStartIp4_No.Location = New System.Drawing.Point(172, 44)
        Me.txtStartIp4_No.MaxLength = 3
        Me.txtStartIp4_No.Name = "txtStartIp4_No"
        Me.txtStartIp4_No.Size = New System.Drawing.Size(28, 19)
        Me.txtStartIp4_No.TabIndex = 3
        '
        'txtStartIp3_No
        '
        Me.txtStartIp3_No.Location = New System.Drawing.Point(136, 44)
        Me.txtStartIp3_No.MaxLength = 3
        Me.txtStartIp3_No.Name = "txtStartIp3_No"
        Me.txtStartIp3_No.Size = New System.Drawing.Size(28, 19)
        Me.txtStartIp3_No.TabIndex = 2
        '
        'txtStartIp2_No
        '
        Me.txtStartIp2_No.Location = New System.Drawing.Point(100, 44)
        Me.txtStartIp2_No.MaxLength = 3
        Me.txtStartIp2_No.Name = "txtStartIp2_No"
        Me.txtStartIp2_No.Size = New System.Drawing.Size(28, 19)
        Me.txtStartIp2_No.TabIndex = 1
        '
        'txtStartIp1_No
        '
        Me.txtStartIp1_No.Location = New System.Drawing.Point(64, 44)
        Me.txtStartIp1_No.MaxLength = 3
        Me.txtStartIp1_No.Name = "txtStartIp1_No"
        Me.txtStartIp1_No.Size = New System.Drawing.Size(28, 19)
        Me.txtStartIp1_No.TabIndex = 0
        '
        'lblStartIp_Acs
        '
        Me.lblStartIp_Acs.Location = New System.Drawing.Point(12, 48)
        Me.lblStartIp_Acs.Name = "lblStartIp_Acs"
        Me.lblStartIp_Acs.Size = New System.Drawing.Size(52, 16)
        Me.lblStartIp_Acs.TabIndex = 0
        Me.lblStartIp_Acs.Text = "Start IP"
        Me.lblStartIp_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOk_Acs
        '
        Me.btnOk_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk_Acs.Location = New System.Drawing.Point(180, 116)
        Me.btnOk_Acs.Name = "btnOk_Acs"
        Me.btnOk_Acs.Size = New System.Drawing.Size(110, 23)
        Me.btnOk_Acs.TabIndex = 0
        Me.btnOk_Acs.Text = "OK"
        Me.ttpIpEditor.SetToolTip(Me.btnOk_Acs, "Add the range of specified.")
        '
        'btnCancel_Acs
        '
        Me.btnCancel_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel_Acs.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel_Acs.Location = New System.Drawing.Point(302, 116)
        Me.btnCancel_Acs.Name = "btnCancel_Acs"
        Me.btnCancel_Acs.Size = New System.Drawing.Size(110, 23)
        Me.btnCancel_Acs.TabIndex = 1
        Me.btnCancel_Acs.Text = "Cancel"
        Me.ttpIpEditor.SetToolTip(Me.btnCancel_Acs, "close this dialog.")
        '
        'lklIpEdit
        '
        Me.lklIpEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lklIpEdit.Location = New System.Drawing.Point(8, 120)
        Me.lklIpEdit.Name = "lklIpEdit"
        Me.lklIpEdit.Size = New System.Drawing.Size(32, 16)
        Me.lklIpEdit.TabIndex = 2
        Me.lklIpEdit.TabStop = True
        Me.lklIpEdit.Text = "Help"
        Me.lklIpEdit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IpAddressEditView
        '
        Me.AcceptButton = Me.btnOk_Acs
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.CancelButton = Me.btnCancel_Acs
        Me.ClientSize = New System.Drawing.Size(418, 143)
        Me.Controls.Add(Me.lklIpEdit)
        Me.Controls.Add(Me.btnCancel_Acs)
        Me.Controls.Add(Me.btnOk_Acs)
        Me.Controls.Add(Me.grpIpEdit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_devSearch.html")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IpAddressEditView"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "DeviceSearch"
        Me.grpIpEdit.ResumeLayout(False)
        Me.grpIpEdit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
