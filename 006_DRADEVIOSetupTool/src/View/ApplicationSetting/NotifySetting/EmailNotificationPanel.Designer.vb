Namespace View.ApplicationSetting.NotifySetting
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailNotificationPanel
    Inherits NotifyItemPanelBase

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlMiddle_No As System.Windows.Forms.Panel
    Friend WithEvents grpEmail As System.Windows.Forms.GroupBox
    Friend WithEvents rdoEmailAlways_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEmailSuccess_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEmailError_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents lblAddress_Acs As System.Windows.Forms.Label
    Friend WithEvents txtAddress_No As System.Windows.Forms.TextBox
    Friend WithEvents chkEmail_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents ttlEmail As System.Windows.Forms.ToolTip
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnlMiddle_No = New System.Windows.Forms.Panel
        Me.grpEmail = New System.Windows.Forms.GroupBox
        Me.rdoEmailAlways_Acs = New System.Windows.Forms.RadioButton
        Me.rdoEmailSuccess_Acs = New System.Windows.Forms.RadioButton
        Me.rdoEmailError_Acs = New System.Windows.Forms.RadioButton
        Me.lblAddress_Acs = New System.Windows.Forms.Label
        Me.txtAddress_No = New System.Windows.Forms.TextBox
        Me.chkEmail_Acs = New System.Windows.Forms.CheckBox
        Me.ttlEmail = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlMiddle_No.SuspendLayout()
        Me.grpEmail.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMiddle_No
        '
        Me.pnlMiddle_No.Controls.Add(Me.grpEmail)
        Me.pnlMiddle_No.Controls.Add(Me.lblAddress_Acs)
        Me.pnlMiddle_No.Controls.Add(Me.txtAddress_No)
        Me.pnlMiddle_No.Controls.Add(Me.chkEmail_Acs)
        Me.pnlMiddle_No.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle_No.Location = New System.Drawing.Point(0, 0)
        Me.pnlMiddle_No.Name = "pnlMiddle_No"
        Me.pnlMiddle_No.Size = New System.Drawing.Size(442, 216)
        Me.pnlMiddle_No.TabIndex = 3
        '
        'grpEmail
        '
        Me.grpEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpEmail.Controls.Add(Me.rdoEmailAlways_Acs)
        Me.grpEmail.Controls.Add(Me.rdoEmailSuccess_Acs)
        Me.grpEmail.Controls.Add(Me.rdoEmailError_Acs)
        Me.grpEmail.Enabled = False
        Me.grpEmail.Location = New System.Drawing.Point(6, 96)
        Me.grpEmail.Name = "grpEmail"
        Me.grpEmail.Size = New System.Drawing.Size(430, 79)
        Me.grpEmail.TabIndex = 3
        Me.grpEmail.TabStop = False
        Me.grpEmail.Text = "イベント"
        '
        'rdoEmailAlways_Acs
        '
        Me.rdoEmailAlways_Acs.Location = New System.Drawing.Point(16, 56)
        Me.rdoEmailAlways_Acs.Name = "rdoEmailAlways_Acs"
        Me.rdoEmailAlways_Acs.Size = New System.Drawing.Size(100, 20)
        Me.rdoEmailAlways_Acs.TabIndex = 5
        Me.rdoEmailAlways_Acs.Text = "オルウェイズ"
        '
        'rdoEmailSuccess_Acs
        '
        Me.rdoEmailSuccess_Acs.Location = New System.Drawing.Point(16, 36)
        Me.rdoEmailSuccess_Acs.Name = "rdoEmailSuccess_Acs"
        Me.rdoEmailSuccess_Acs.Size = New System.Drawing.Size(100, 20)
        Me.rdoEmailSuccess_Acs.TabIndex = 4
        Me.rdoEmailSuccess_Acs.Text = "サクセス"
        '
        'rdoEmailError_Acs
        '
        Me.rdoEmailError_Acs.Checked = True
        Me.rdoEmailError_Acs.Location = New System.Drawing.Point(16, 16)
        Me.rdoEmailError_Acs.Name = "rdoEmailError_Acs"
        Me.rdoEmailError_Acs.Size = New System.Drawing.Size(100, 20)
        Me.rdoEmailError_Acs.TabIndex = 3
        Me.rdoEmailError_Acs.TabStop = True
        Me.rdoEmailError_Acs.Text = "エラー"
        '
        'lblAddress_Acs
        '
        Me.lblAddress_Acs.Enabled = False
        Me.lblAddress_Acs.Location = New System.Drawing.Point(21, 35)
        Me.lblAddress_Acs.Name = "lblAddress_Acs"
        Me.lblAddress_Acs.Size = New System.Drawing.Size(187, 16)
        Me.lblAddress_Acs.TabIndex = 1
        Me.lblAddress_Acs.Text = "E-mailアドレス"
        Me.lblAddress_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress_No
        '
        Me.txtAddress_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAddress_No.Enabled = False
        Me.txtAddress_No.Location = New System.Drawing.Point(224, 31)
        Me.txtAddress_No.MaxLength = 32
        Me.txtAddress_No.Name = "txtAddress_No"
        Me.txtAddress_No.Size = New System.Drawing.Size(212, 19)
        Me.txtAddress_No.TabIndex = 2
        '
        'chkEmail_Acs
        '
        Me.chkEmail_Acs.Location = New System.Drawing.Point(5, 8)
        Me.chkEmail_Acs.Name = "chkEmail_Acs"
        Me.chkEmail_Acs.Size = New System.Drawing.Size(247, 20)
        Me.chkEmail_Acs.TabIndex = 0
        Me.chkEmail_Acs.Text = "E-mail通知"
        '
        'EmailNotificationPanel
        '
        Me.Controls.Add(Me.pnlMiddle_No)
        Me.Name = "EmailNotificationPanel"
        Me.Size = New System.Drawing.Size(442, 216)
        Me.pnlMiddle_No.ResumeLayout(False)
        Me.pnlMiddle_No.PerformLayout()
        Me.grpEmail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
