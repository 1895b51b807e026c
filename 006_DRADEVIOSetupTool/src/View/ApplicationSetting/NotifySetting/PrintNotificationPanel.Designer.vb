Namespace View.ApplicationSetting.NotifySetting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintNotificationPanel
    Inherits SetupTool.View.ApplicationSetting.NotifySetting.NotifyItemPanelBase

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnlTop_No = New System.Windows.Forms.Panel
        Me.lblPort = New System.Windows.Forms.Label
        Me.grpPrint = New System.Windows.Forms.GroupBox
        Me.rdoPrintAlways_Acs = New System.Windows.Forms.RadioButton
        Me.rdoPrintSuccess_Acs = New System.Windows.Forms.RadioButton
        Me.rdoPrintError_Acs = New System.Windows.Forms.RadioButton
        Me.txtQue_No = New System.Windows.Forms.TextBox
        Me.txtPort_No = New System.Windows.Forms.TextBox
        Me.rdoQue_Acs = New System.Windows.Forms.RadioButton
        Me.rdoPort_Acs = New System.Windows.Forms.RadioButton
        Me.chkPrint_Acs = New System.Windows.Forms.CheckBox
        Me.ttlPrint = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTop_No.SuspendLayout()
        Me.grpPrint.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop_No
        '
        Me.pnlTop_No.Controls.Add(Me.lblPort)
        Me.pnlTop_No.Controls.Add(Me.grpPrint)
        Me.pnlTop_No.Controls.Add(Me.txtQue_No)
        Me.pnlTop_No.Controls.Add(Me.txtPort_No)
        Me.pnlTop_No.Controls.Add(Me.rdoQue_Acs)
        Me.pnlTop_No.Controls.Add(Me.rdoPort_Acs)
        Me.pnlTop_No.Controls.Add(Me.chkPrint_Acs)
        Me.pnlTop_No.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTop_No.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop_No.Name = "pnlTop_No"
        Me.pnlTop_No.Size = New System.Drawing.Size(442, 216)
        Me.pnlTop_No.TabIndex = 1
        '
        'lblPort
        '
        Me.lblPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPort.Enabled = False
        Me.lblPort.Location = New System.Drawing.Point(340, 32)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(96, 20)
        Me.lblPort.TabIndex = 17
        Me.lblPort.Text = "(1～63353）"
        Me.lblPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpPrint
        '
        Me.grpPrint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPrint.Controls.Add(Me.rdoPrintAlways_Acs)
        Me.grpPrint.Controls.Add(Me.rdoPrintSuccess_Acs)
        Me.grpPrint.Controls.Add(Me.rdoPrintError_Acs)
        Me.grpPrint.Enabled = False
        Me.grpPrint.Location = New System.Drawing.Point(6, 96)
        Me.grpPrint.Name = "grpPrint"
        Me.grpPrint.Size = New System.Drawing.Size(430, 79)
        Me.grpPrint.TabIndex = 5
        Me.grpPrint.TabStop = False
        Me.grpPrint.Text = "イベント"
        '
        'rdoPrintAlways_Acs
        '
        Me.rdoPrintAlways_Acs.Location = New System.Drawing.Point(16, 56)
        Me.rdoPrintAlways_Acs.Name = "rdoPrintAlways_Acs"
        Me.rdoPrintAlways_Acs.Size = New System.Drawing.Size(100, 20)
        Me.rdoPrintAlways_Acs.TabIndex = 2
        Me.rdoPrintAlways_Acs.Text = "オルウェイズ"
        '
        'rdoPrintSuccess_Acs
        '
        Me.rdoPrintSuccess_Acs.Location = New System.Drawing.Point(16, 36)
        Me.rdoPrintSuccess_Acs.Name = "rdoPrintSuccess_Acs"
        Me.rdoPrintSuccess_Acs.Size = New System.Drawing.Size(100, 20)
        Me.rdoPrintSuccess_Acs.TabIndex = 1
        Me.rdoPrintSuccess_Acs.Text = "サクセス"
        '
        'rdoPrintError_Acs
        '
        Me.rdoPrintError_Acs.Checked = True
        Me.rdoPrintError_Acs.Location = New System.Drawing.Point(16, 16)
        Me.rdoPrintError_Acs.Name = "rdoPrintError_Acs"
        Me.rdoPrintError_Acs.Size = New System.Drawing.Size(100, 20)
        Me.rdoPrintError_Acs.TabIndex = 0
        Me.rdoPrintError_Acs.TabStop = True
        Me.rdoPrintError_Acs.Text = "エラー"
        '
        'txtQue_No
        '
        Me.txtQue_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQue_No.Enabled = False
        Me.txtQue_No.Location = New System.Drawing.Point(176, 61)
        Me.txtQue_No.MaxLength = 32
        Me.txtQue_No.Name = "txtQue_No"
        Me.txtQue_No.Size = New System.Drawing.Size(260, 19)
        Me.txtQue_No.TabIndex = 4
        '
        'txtPort_No
        '
        Me.txtPort_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPort_No.Enabled = False
        Me.txtPort_No.Location = New System.Drawing.Point(176, 31)
        Me.txtPort_No.MaxLength = 5
        Me.txtPort_No.Name = "txtPort_No"
        Me.txtPort_No.Size = New System.Drawing.Size(160, 19)
        Me.txtPort_No.TabIndex = 2
        '
        'rdoQue_Acs
        '
        Me.rdoQue_Acs.Enabled = False
        Me.rdoQue_Acs.Location = New System.Drawing.Point(20, 64)
        Me.rdoQue_Acs.Name = "rdoQue_Acs"
        Me.rdoQue_Acs.Size = New System.Drawing.Size(152, 20)
        Me.rdoQue_Acs.TabIndex = 3
        Me.rdoQue_Acs.Text = "キュー"
        '
        'rdoPort_Acs
        '
        Me.rdoPort_Acs.Checked = True
        Me.rdoPort_Acs.Enabled = False
        Me.rdoPort_Acs.Location = New System.Drawing.Point(20, 34)
        Me.rdoPort_Acs.Name = "rdoPort_Acs"
        Me.rdoPort_Acs.Size = New System.Drawing.Size(152, 20)
        Me.rdoPort_Acs.TabIndex = 1
        Me.rdoPort_Acs.TabStop = True
        Me.rdoPort_Acs.Text = "ポート"
        '
        'chkPrint_Acs
        '
        Me.chkPrint_Acs.Location = New System.Drawing.Point(5, 8)
        Me.chkPrint_Acs.Name = "chkPrint_Acs"
        Me.chkPrint_Acs.Size = New System.Drawing.Size(207, 20)
        Me.chkPrint_Acs.TabIndex = 0
        Me.chkPrint_Acs.Text = "Print通知"
        '
        'PrintNotificationPanel
        '
        Me.Controls.Add(Me.pnlTop_No)
        Me.Name = "PrintNotificationPanel"
        Me.Size = New System.Drawing.Size(442, 216)
        Me.pnlTop_No.ResumeLayout(False)
        Me.pnlTop_No.PerformLayout()
        Me.grpPrint.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop_No As System.Windows.Forms.Panel
    Friend WithEvents grpPrint As System.Windows.Forms.GroupBox
    Friend WithEvents rdoPrintAlways_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPrintSuccess_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPrintError_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents txtQue_No As System.Windows.Forms.TextBox
    Friend WithEvents txtPort_No As System.Windows.Forms.TextBox
    Friend WithEvents rdoQue_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPort_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents chkPrint_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents ttlPrint As System.Windows.Forms.ToolTip
    Friend WithEvents lblPort As System.Windows.Forms.Label

End Class
End Namespace
