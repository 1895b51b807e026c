Namespace View
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SinglePasswordView
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            myDestructor()
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lklHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnOk_Acs As System.Windows.Forms.Button
    Friend WithEvents btnCancel_Acs As System.Windows.Forms.Button
    Friend WithEvents lblPassword_Acs As System.Windows.Forms.Label
    Friend WithEvents txtPassword_No As System.Windows.Forms.TextBox
    Friend WithEvents chkSavePass_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents txtPassCheck_No As System.Windows.Forms.TextBox
    Friend WithEvents lblPassCheck_Acs As System.Windows.Forms.Label
    Friend WithEvents ttpPassword As System.Windows.Forms.ToolTip
    Friend WithEvents lblExclamation_No As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As HelpProvider
    Friend WithEvents lblName_Acs As System.Windows.Forms.Label
    Friend WithEvents txtName_No As System.Windows.Forms.TextBox

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnOk_Acs = New System.Windows.Forms.Button
        Me.btnCancel_Acs = New System.Windows.Forms.Button
        Me.lklHelp = New System.Windows.Forms.LinkLabel
        Me.lblExclamation_No = New System.Windows.Forms.Label
        Me.lblPassword_Acs = New System.Windows.Forms.Label
        Me.txtPassword_No = New System.Windows.Forms.TextBox
        Me.chkSavePass_Acs = New System.Windows.Forms.CheckBox
        Me.txtPassCheck_No = New System.Windows.Forms.TextBox
        Me.lblPassCheck_Acs = New System.Windows.Forms.Label
        Me.ttpPassword = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.lblName_Acs = New System.Windows.Forms.Label
        Me.txtName_No = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'btnOk_Acs
        '
        Me.btnOk_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk_Acs.Location = New System.Drawing.Point(235, 159)
        Me.btnOk_Acs.Name = "btnOk_Acs"
        Me.btnOk_Acs.Size = New System.Drawing.Size(92, 24)
        Me.btnOk_Acs.TabIndex = 4
        Me.btnOk_Acs.Text = "OK"
        '
        'btnCancel_Acs
        '
        Me.btnCancel_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel_Acs.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel_Acs.Location = New System.Drawing.Point(341, 159)
        Me.btnCancel_Acs.Name = "btnCancel_Acs"
        Me.btnCancel_Acs.Size = New System.Drawing.Size(92, 24)
        Me.btnCancel_Acs.TabIndex = 5
        Me.btnCancel_Acs.Text = "Cancel"
        '
        'lklHelp
        '
        Me.lklHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lklHelp.Location = New System.Drawing.Point(16, 161)
        Me.lklHelp.Name = "lklHelp"
        Me.lklHelp.Size = New System.Drawing.Size(60, 20)
        Me.lklHelp.TabIndex = 6
        Me.lklHelp.TabStop = True
        Me.lklHelp.Text = "Help"
        Me.lklHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExclamation_No
        '
        Me.lblExclamation_No.Location = New System.Drawing.Point(8, 8)
        Me.lblExclamation_No.Name = "lblExclamation_No"
        Me.lblExclamation_No.Size = New System.Drawing.Size(292, 20)
        Me.lblExclamation_No.TabIndex = 0
        Me.lblExclamation_No.Text = "Input Password..."
        Me.lblExclamation_No.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPassword_Acs
        '
        Me.lblPassword_Acs.Location = New System.Drawing.Point(16, 103)
        Me.lblPassword_Acs.Name = "lblPassword_Acs"
        Me.lblPassword_Acs.Size = New System.Drawing.Size(216, 16)
        Me.lblPassword_Acs.TabIndex = 3
        Me.lblPassword_Acs.Text = "パスワード"
        Me.lblPassword_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPassword_No
        '
        Me.txtPassword_No.Location = New System.Drawing.Point(232, 100)
        Me.txtPassword_No.MaxLength = 64
        Me.txtPassword_No.Name = "txtPassword_No"
        Me.txtPassword_No.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword_No.Size = New System.Drawing.Size(192, 19)
        Me.txtPassword_No.TabIndex = 2
        '
        'chkSavePass_Acs
        '
        Me.chkSavePass_Acs.Location = New System.Drawing.Point(232, 67)
        Me.chkSavePass_Acs.Name = "chkSavePass_Acs"
        Me.chkSavePass_Acs.Size = New System.Drawing.Size(192, 31)
        Me.chkSavePass_Acs.TabIndex = 1
        Me.chkSavePass_Acs.Text = "Save Password"
        '
        'txtPassCheck_No
        '
        Me.txtPassCheck_No.Location = New System.Drawing.Point(232, 128)
        Me.txtPassCheck_No.MaxLength = 64
        Me.txtPassCheck_No.Name = "txtPassCheck_No"
        Me.txtPassCheck_No.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassCheck_No.Size = New System.Drawing.Size(192, 19)
        Me.txtPassCheck_No.TabIndex = 3
        '
        'lblPassCheck_Acs
        '
        Me.lblPassCheck_Acs.Location = New System.Drawing.Point(16, 131)
        Me.lblPassCheck_Acs.Name = "lblPassCheck_Acs"
        Me.lblPassCheck_Acs.Size = New System.Drawing.Size(216, 16)
        Me.lblPassCheck_Acs.TabIndex = 6
        Me.lblPassCheck_Acs.Text = "パスワード確認"
        Me.lblPassCheck_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ttpPassword
        '
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Help\MFPSetupRF.chm"
        '
        'lblName_Acs
        '
        Me.lblName_Acs.Location = New System.Drawing.Point(16, 40)
        Me.lblName_Acs.Name = "lblName_Acs"
        Me.lblName_Acs.Size = New System.Drawing.Size(216, 32)
        Me.lblName_Acs.TabIndex = 1
        Me.lblName_Acs.Text = "ユーザ名"
        Me.lblName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtName_No
        '
        Me.txtName_No.Location = New System.Drawing.Point(232, 44)
        Me.txtName_No.MaxLength = 64
        Me.txtName_No.Name = "txtName_No"
        Me.txtName_No.Size = New System.Drawing.Size(192, 19)
        Me.txtName_No.TabIndex = 0
        '
        'SinglePasswordView
        '
        Me.AcceptButton = Me.btnOk_Acs
        Me.CancelButton = Me.btnCancel_Acs
        Me.ClientSize = New System.Drawing.Size(438, 191)
        Me.Controls.Add(Me.txtName_No)
        Me.Controls.Add(Me.txtPassCheck_No)
        Me.Controls.Add(Me.txtPassword_No)
        Me.Controls.Add(Me.lblName_Acs)
        Me.Controls.Add(Me.lblPassCheck_Acs)
        Me.Controls.Add(Me.chkSavePass_Acs)
        Me.Controls.Add(Me.lblPassword_Acs)
        Me.Controls.Add(Me.lblExclamation_No)
        Me.Controls.Add(Me.lklHelp)
        Me.Controls.Add(Me.btnCancel_Acs)
        Me.Controls.Add(Me.btnOk_Acs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_EditRegDevice.html#Password")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SinglePasswordView"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Password View"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
