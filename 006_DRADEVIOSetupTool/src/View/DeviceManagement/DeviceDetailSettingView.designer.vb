Namespace View.DeviceManagement
Partial Class DeviceDetailSettingView
    Inherits DRADEVIO.SetupTool.View.BaseForm

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If

        MyBase.Dispose(disposing)

    End Sub
    Friend WithEvents grpConnect As System.Windows.Forms.GroupBox
    Friend WithEvents lblConnectExplanation As System.Windows.Forms.Label
    Friend WithEvents btnOk_Acs As System.Windows.Forms.Button
    Friend WithEvents btnCancel_Acs As System.Windows.Forms.Button
    Friend WithEvents txtPassCheck_No As System.Windows.Forms.TextBox
    Friend WithEvents txtPass_No As System.Windows.Forms.TextBox
    Friend WithEvents txtId_No As System.Windows.Forms.TextBox
    Friend WithEvents lblPassCheck_Acs As System.Windows.Forms.Label
    Friend WithEvents lblPass_Acs As System.Windows.Forms.Label
    Friend WithEvents lblId_Acs As System.Windows.Forms.Label
    Friend WithEvents chkPassCheck_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents ttpDeviceDetail As System.Windows.Forms.ToolTip
    Friend WithEvents lklHelp_Acs As System.Windows.Forms.LinkLabel
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnOk_Acs = New System.Windows.Forms.Button
        Me.btnCancel_Acs = New System.Windows.Forms.Button
        Me.grpConnect = New System.Windows.Forms.GroupBox
        Me.txtPassCheck_No = New System.Windows.Forms.TextBox
        Me.txtPass_No = New System.Windows.Forms.TextBox
        Me.txtId_No = New System.Windows.Forms.TextBox
        Me.lblPassCheck_Acs = New System.Windows.Forms.Label
        Me.lblPass_Acs = New System.Windows.Forms.Label
        Me.lblId_Acs = New System.Windows.Forms.Label
        Me.lblConnectExplanation = New System.Windows.Forms.Label
        Me.chkPassCheck_Acs = New System.Windows.Forms.CheckBox
        Me.ttpDeviceDetail = New System.Windows.Forms.ToolTip(Me.components)
        Me.lklHelp_Acs = New System.Windows.Forms.LinkLabel
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.grpConnect.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk_Acs
        '
        Me.btnOk_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk_Acs.Location = New System.Drawing.Point(350, 384)
        Me.btnOk_Acs.Name = "btnOk_Acs"
        Me.btnOk_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnOk_Acs.TabIndex = 2
        Me.btnOk_Acs.Text = "オーケー"
        '
        'btnCancel_Acs
        '
        Me.btnCancel_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel_Acs.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel_Acs.Location = New System.Drawing.Point(474, 384)
        Me.btnCancel_Acs.Name = "btnCancel_Acs"
        Me.btnCancel_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel_Acs.TabIndex = 3
        Me.btnCancel_Acs.Text = "キャンセル"
        '
        'grpConnect
        '
        Me.grpConnect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpConnect.Controls.Add(Me.txtPassCheck_No)
        Me.grpConnect.Controls.Add(Me.txtPass_No)
        Me.grpConnect.Controls.Add(Me.txtId_No)
        Me.grpConnect.Controls.Add(Me.lblPassCheck_Acs)
        Me.grpConnect.Controls.Add(Me.lblPass_Acs)
        Me.grpConnect.Controls.Add(Me.lblId_Acs)
        Me.grpConnect.Controls.Add(Me.lblConnectExplanation)
        Me.grpConnect.Controls.Add(Me.chkPassCheck_Acs)
        Me.grpConnect.Location = New System.Drawing.Point(8, 12)
        Me.grpConnect.Name = "grpConnect"
        Me.grpConnect.Size = New System.Drawing.Size(578, 184)
        Me.grpConnect.TabIndex = 1
        Me.grpConnect.TabStop = False
        Me.grpConnect.Text = "IS　OpenAPI接続設定"
        '
        'txtPassCheck_No
        '
        Me.txtPassCheck_No.Location = New System.Drawing.Point(276, 156)
        Me.txtPassCheck_No.MaxLength = 64
        Me.txtPassCheck_No.Name = "txtPassCheck_No"
        Me.txtPassCheck_No.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassCheck_No.Size = New System.Drawing.Size(296, 19)
        Me.txtPassCheck_No.TabIndex = 7
        '
        'txtPass_No
        '
        Me.txtPass_No.Location = New System.Drawing.Point(276, 124)
        Me.txtPass_No.MaxLength = 64
        Me.txtPass_No.Name = "txtPass_No"
        Me.txtPass_No.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass_No.Size = New System.Drawing.Size(296, 19)
        Me.txtPass_No.TabIndex = 5
        '
        'txtId_No
        '
        Me.txtId_No.Location = New System.Drawing.Point(276, 70)
        Me.txtId_No.MaxLength = 64
        Me.txtId_No.Name = "txtId_No"
        Me.txtId_No.Size = New System.Drawing.Size(296, 19)
        Me.txtId_No.TabIndex = 2
        '
        'lblPassCheck_Acs
        '
        Me.lblPassCheck_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPassCheck_Acs.Location = New System.Drawing.Point(25, 157)
        Me.lblPassCheck_Acs.Name = "lblPassCheck_Acs"
        Me.lblPassCheck_Acs.Size = New System.Drawing.Size(251, 18)
        Me.lblPassCheck_Acs.TabIndex = 6
        Me.lblPassCheck_Acs.Text = "IS OpenAPIパスワード(確認):"
        Me.lblPassCheck_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPass_Acs
        '
        Me.lblPass_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPass_Acs.Location = New System.Drawing.Point(25, 126)
        Me.lblPass_Acs.Name = "lblPass_Acs"
        Me.lblPass_Acs.Size = New System.Drawing.Size(251, 18)
        Me.lblPass_Acs.TabIndex = 4
        Me.lblPass_Acs.Text = "IS OpenAPIパスワード:"
        Me.lblPass_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblId_Acs
        '
        Me.lblId_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblId_Acs.Location = New System.Drawing.Point(25, 71)
        Me.lblId_Acs.Name = "lblId_Acs"
        Me.lblId_Acs.Size = New System.Drawing.Size(251, 18)
        Me.lblId_Acs.TabIndex = 1
        Me.lblId_Acs.Text = "IS OpenAPIユーザ名:"
        Me.lblId_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblConnectExplanation
        '
        Me.lblConnectExplanation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConnectExplanation.Location = New System.Drawing.Point(9, 24)
        Me.lblConnectExplanation.Name = "lblConnectExplanation"
        Me.lblConnectExplanation.Size = New System.Drawing.Size(559, 38)
        Me.lblConnectExplanation.TabIndex = 0
        Me.lblConnectExplanation.Text = "デフォルトでは設定されていません。変更した場合のみ入力してください。"
        Me.lblConnectExplanation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkPassCheck_Acs
        '
        Me.chkPassCheck_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPassCheck_Acs.Location = New System.Drawing.Point(276, 100)
        Me.chkPassCheck_Acs.Name = "chkPassCheck_Acs"
        Me.chkPassCheck_Acs.Size = New System.Drawing.Size(292, 20)
        Me.chkPassCheck_Acs.TabIndex = 3
        Me.chkPassCheck_Acs.Text = "IS OpenAPIパスワードを保存する"
        '
        'lklHelp_Acs
        '
        Me.lklHelp_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lklHelp_Acs.Location = New System.Drawing.Point(12, 388)
        Me.lklHelp_Acs.Name = "lklHelp_Acs"
        Me.lklHelp_Acs.Size = New System.Drawing.Size(64, 16)
        Me.lklHelp_Acs.TabIndex = 4
        Me.lklHelp_Acs.TabStop = True
        Me.lklHelp_Acs.Text = "ヘルプ"
        Me.lklHelp_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Help\MFPSetupRF.chm"
        '
        'DeviceDetailSettingView
        '
        Me.AcceptButton = Me.btnOk_Acs
        Me.CancelButton = Me.btnCancel_Acs
        Me.ClientSize = New System.Drawing.Size(594, 415)
        Me.Controls.Add(Me.lklHelp_Acs)
        Me.Controls.Add(Me.grpConnect)
        Me.Controls.Add(Me.btnCancel_Acs)
        Me.Controls.Add(Me.btnOk_Acs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_EditRegDevice.html#Detail")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeviceDetailSettingView"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Device Detail Setting"
        Me.grpConnect.ResumeLayout(False)
        Me.grpConnect.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
