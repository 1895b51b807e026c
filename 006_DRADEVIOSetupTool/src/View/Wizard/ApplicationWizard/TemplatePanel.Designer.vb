Namespace View.Wizard.ApplicationWizard
Partial Class TemplatePanel
    Inherits AppWizardPanelBase

    'メモ: 以降のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使って変更してください。
    'コード エディタを使って変更しないでください。
    Private components As System.ComponentModel.IContainer


    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlFill_No As System.Windows.Forms.Panel
    Friend WithEvents rdoTemplate_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents cmbTemplate_No As System.Windows.Forms.ComboBox
    Friend WithEvents rdoManual_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents ttlTemp As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlFill_No = New System.Windows.Forms.Panel()
        Me.cmbTemplate_No = New System.Windows.Forms.ComboBox()
        Me.rdoManual_Acs = New System.Windows.Forms.RadioButton()
        Me.rdoTemplate_Acs = New System.Windows.Forms.RadioButton()
        Me.ttlTemp = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlFill_No.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFill_No
        '
        Me.pnlFill_No.Controls.Add(Me.cmbTemplate_No)
        Me.pnlFill_No.Controls.Add(Me.rdoManual_Acs)
        Me.pnlFill_No.Controls.Add(Me.rdoTemplate_Acs)
        Me.pnlFill_No.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFill_No.Location = New System.Drawing.Point(0, 0)
        Me.pnlFill_No.Name = "pnlFill_No"
        Me.pnlFill_No.Size = New System.Drawing.Size(594, 312)
        Me.pnlFill_No.TabIndex = 0
        '
        'cmbTemplate_No
        '
        Me.cmbTemplate_No.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemplate_No.Location = New System.Drawing.Point(216, 80)
        Me.cmbTemplate_No.Name = "cmbTemplate_No"
        Me.cmbTemplate_No.Size = New System.Drawing.Size(320, 20)
        Me.cmbTemplate_No.TabIndex = 1
        '
        'rdoManual_Acs
        '
        Me.rdoManual_Acs.Location = New System.Drawing.Point(60, 164)
        Me.rdoManual_Acs.Name = "rdoManual_Acs"
        Me.rdoManual_Acs.Size = New System.Drawing.Size(240, 24)
        Me.rdoManual_Acs.TabIndex = 2
        Me.rdoManual_Acs.Text = "マニュアル"
        '
        'rdoTemplate_Acs
        '
        Me.rdoTemplate_Acs.Checked = True
        Me.rdoTemplate_Acs.Location = New System.Drawing.Point(60, 48)
        Me.rdoTemplate_Acs.Name = "rdoTemplate_Acs"
        Me.rdoTemplate_Acs.Size = New System.Drawing.Size(244, 24)
        Me.rdoTemplate_Acs.TabIndex = 0
        Me.rdoTemplate_Acs.TabStop = True
        Me.rdoTemplate_Acs.Text = "テンプレート"
        '
        'TemplatePanel
        '
        Me.Controls.Add(Me.pnlFill_No)
        Me.Name = "TemplatePanel"
        Me.Size = New System.Drawing.Size(594, 312)
        Me.pnlFill_No.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
