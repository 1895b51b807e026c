Namespace View.Wizard.ApplicationWizard
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicationInfoPanel
    Inherits DRADEVIO.SetupTool.View.Wizard.ApplicationWizard.AppWizardPanelBase

    'UserControl はコンポーネント一覧に後処理を実行するために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Visual Basic Windowsフォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlFill_No As System.Windows.Forms.Panel
    Friend WithEvents lblAppInfo As System.Windows.Forms.Label
    Friend WithEvents lblAppName_Acs As System.Windows.Forms.Label
    Friend WithEvents lblAppIndex_Acs As System.Windows.Forms.Label
    Friend WithEvents lblServer_Acs As System.Windows.Forms.Label
    Friend WithEvents txtAppName_No As System.Windows.Forms.TextBox
    Friend WithEvents cmbServer_No As System.Windows.Forms.ComboBox
    Friend WithEvents txtAppIndex_No As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxStr As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlFill_No = New System.Windows.Forms.Panel
        Me.lblMaxStr = New System.Windows.Forms.Label
        Me.txtAppIndex_No = New System.Windows.Forms.TextBox
        Me.cmbServer_No = New System.Windows.Forms.ComboBox
        Me.txtAppName_No = New System.Windows.Forms.TextBox
        Me.lblServer_Acs = New System.Windows.Forms.Label
        Me.lblAppIndex_Acs = New System.Windows.Forms.Label
        Me.lblAppName_Acs = New System.Windows.Forms.Label
        Me.lblAppInfo = New System.Windows.Forms.Label
        Me.pnlFill_No.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFill_No
        '
        Me.pnlFill_No.Controls.Add(Me.lblMaxStr)
        Me.pnlFill_No.Controls.Add(Me.txtAppIndex_No)
        Me.pnlFill_No.Controls.Add(Me.cmbServer_No)
        Me.pnlFill_No.Controls.Add(Me.txtAppName_No)
        Me.pnlFill_No.Controls.Add(Me.lblServer_Acs)
        Me.pnlFill_No.Controls.Add(Me.lblAppIndex_Acs)
        Me.pnlFill_No.Controls.Add(Me.lblAppName_Acs)
        Me.pnlFill_No.Controls.Add(Me.lblAppInfo)
        Me.pnlFill_No.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFill_No.Location = New System.Drawing.Point(0, 0)
        Me.pnlFill_No.Name = "pnlFill_No"
        Me.pnlFill_No.Size = New System.Drawing.Size(594, 312)
        Me.pnlFill_No.TabIndex = 0
        '
        'lblMaxStr
        '
        Me.lblMaxStr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMaxStr.Location = New System.Drawing.Point(440, 84)
        Me.lblMaxStr.Name = "lblMaxStr"
        Me.lblMaxStr.Size = New System.Drawing.Size(148, 16)
        Me.lblMaxStr.TabIndex = 8
        Me.lblMaxStr.Text = "(半角16文字)"
        Me.lblMaxStr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAppIndex_No
        '
        Me.txtAppIndex_No.Enabled = False
        Me.txtAppIndex_No.Location = New System.Drawing.Point(216, 116)
        Me.txtAppIndex_No.Name = "txtAppIndex_No"
        Me.txtAppIndex_No.ReadOnly = True
        Me.txtAppIndex_No.Size = New System.Drawing.Size(56, 19)
        Me.txtAppIndex_No.TabIndex = 7
        '
        'cmbServer_No
        '
        Me.cmbServer_No.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbServer_No.Location = New System.Drawing.Point(220, 196)
        Me.cmbServer_No.Name = "cmbServer_No"
        Me.cmbServer_No.Size = New System.Drawing.Size(216, 20)
        Me.cmbServer_No.TabIndex = 6
        '
        'txtAppName_No
        '
        Me.txtAppName_No.Location = New System.Drawing.Point(216, 80)
        Me.txtAppName_No.MaxLength = 64
        Me.txtAppName_No.Name = "txtAppName_No"
        Me.txtAppName_No.Size = New System.Drawing.Size(220, 19)
        Me.txtAppName_No.TabIndex = 2
        '
        'lblServer_Acs
        '
        Me.lblServer_Acs.Location = New System.Drawing.Point(36, 164)
        Me.lblServer_Acs.Name = "lblServer_Acs"
        Me.lblServer_Acs.Size = New System.Drawing.Size(184, 16)
        Me.lblServer_Acs.TabIndex = 5
        Me.lblServer_Acs.Text = "サーバ"
        Me.lblServer_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAppIndex_Acs
        '
        Me.lblAppIndex_Acs.Location = New System.Drawing.Point(68, 120)
        Me.lblAppIndex_Acs.Name = "lblAppIndex_Acs"
        Me.lblAppIndex_Acs.Size = New System.Drawing.Size(148, 16)
        Me.lblAppIndex_Acs.TabIndex = 3
        Me.lblAppIndex_Acs.Text = "アプリインデックス"
        Me.lblAppIndex_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAppName_Acs
        '
        Me.lblAppName_Acs.Location = New System.Drawing.Point(68, 84)
        Me.lblAppName_Acs.Name = "lblAppName_Acs"
        Me.lblAppName_Acs.Size = New System.Drawing.Size(148, 16)
        Me.lblAppName_Acs.TabIndex = 1
        Me.lblAppName_Acs.Text = "アプリ名"
        Me.lblAppName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAppInfo
        '
        Me.lblAppInfo.Location = New System.Drawing.Point(32, 48)
        Me.lblAppInfo.Name = "lblAppInfo"
        Me.lblAppInfo.Size = New System.Drawing.Size(184, 16)
        Me.lblAppInfo.TabIndex = 0
        Me.lblAppInfo.Text = "アプリ情報"
        Me.lblAppInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ApplicationInfoPanel
        '
        Me.Controls.Add(Me.pnlFill_No)
        Me.Name = "ApplicationInfoPanel"
        Me.Size = New System.Drawing.Size(594, 312)
        Me.pnlFill_No.ResumeLayout(False)
        Me.pnlFill_No.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
