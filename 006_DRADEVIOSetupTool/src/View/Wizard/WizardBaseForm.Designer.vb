Namespace View.Wizard
Partial Class WizardBaseForm
    Inherits DRADEVIO.SetupTool.View.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Protected WithEvents pnlTop_No As System.Windows.Forms.Panel
    Protected WithEvents pnlClient_No As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom_No As System.Windows.Forms.Panel
    Friend WithEvents btnBack_Acs As System.Windows.Forms.Button
    Friend WithEvents btnNext_Acs As System.Windows.Forms.Button
    Friend WithEvents btnCancel_Acs As System.Windows.Forms.Button
    Friend WithEvents lklHelp_Acs As System.Windows.Forms.LinkLabel
    Friend WithEvents lblProcess_No As System.Windows.Forms.Label
    Friend WithEvents lblExplanation_No As System.Windows.Forms.Label
    Friend WithEvents lblTitle_No As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop_No = New System.Windows.Forms.Panel
        Me.lblProcess_No = New System.Windows.Forms.Label
        Me.lblExplanation_No = New System.Windows.Forms.Label
        Me.lblTitle_No = New System.Windows.Forms.Label
        Me.pnlClient_No = New System.Windows.Forms.Panel
        Me.pnlBottom_No = New System.Windows.Forms.Panel
        Me.lklHelp_Acs = New System.Windows.Forms.LinkLabel
        Me.btnCancel_Acs = New System.Windows.Forms.Button
        Me.btnNext_Acs = New System.Windows.Forms.Button
        Me.btnBack_Acs = New System.Windows.Forms.Button
        Me.pnlTop_No.SuspendLayout()
        Me.pnlBottom_No.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop_No
        '
        Me.pnlTop_No.BackColor = System.Drawing.Color.White
        Me.pnlTop_No.Controls.Add(Me.lblProcess_No)
        Me.pnlTop_No.Controls.Add(Me.lblExplanation_No)
        Me.pnlTop_No.Controls.Add(Me.lblTitle_No)
        Me.pnlTop_No.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop_No.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop_No.Name = "pnlTop_No"
        Me.pnlTop_No.Size = New System.Drawing.Size(594, 72)
        Me.pnlTop_No.TabIndex = 0
        '
        'lblProcess_No
        '
        Me.lblProcess_No.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProcess_No.Location = New System.Drawing.Point(500, 16)
        Me.lblProcess_No.Name = "lblProcess_No"
        Me.lblProcess_No.Size = New System.Drawing.Size(80, 16)
        Me.lblProcess_No.TabIndex = 5
        Me.lblProcess_No.Tag = "02591"
        Me.lblProcess_No.Text = "process 2/4"
        Me.lblProcess_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblExplanation_No
        '
        Me.lblExplanation_No.Location = New System.Drawing.Point(21, 39)
        Me.lblExplanation_No.Name = "lblExplanation_No"
        Me.lblExplanation_No.Size = New System.Drawing.Size(515, 29)
        Me.lblExplanation_No.TabIndex = 4
        Me.lblExplanation_No.Text = "説明"
        '
        'lblTitle_No
        '
        Me.lblTitle_No.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle_No.Location = New System.Drawing.Point(10, 7)
        Me.lblTitle_No.Name = "lblTitle_No"
        Me.lblTitle_No.Size = New System.Drawing.Size(479, 22)
        Me.lblTitle_No.TabIndex = 3
        Me.lblTitle_No.Text = "タイトル"
        '
        'pnlClient_No
        '
        Me.pnlClient_No.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlClient_No.Location = New System.Drawing.Point(0, 72)
        Me.pnlClient_No.Name = "pnlClient_No"
        Me.pnlClient_No.Size = New System.Drawing.Size(594, 312)
        Me.pnlClient_No.TabIndex = 1
        '
        'pnlBottom_No
        '
        Me.pnlBottom_No.Controls.Add(Me.lklHelp_Acs)
        Me.pnlBottom_No.Controls.Add(Me.btnCancel_Acs)
        Me.pnlBottom_No.Controls.Add(Me.btnNext_Acs)
        Me.pnlBottom_No.Controls.Add(Me.btnBack_Acs)
        Me.pnlBottom_No.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom_No.Location = New System.Drawing.Point(0, 371)
        Me.pnlBottom_No.Name = "pnlBottom_No"
        Me.pnlBottom_No.Size = New System.Drawing.Size(594, 44)
        Me.pnlBottom_No.TabIndex = 2
        '
        'lklHelp_Acs
        '
        Me.lklHelp_Acs.Location = New System.Drawing.Point(12, 16)
        Me.lklHelp_Acs.Name = "lklHelp_Acs"
        Me.lklHelp_Acs.Size = New System.Drawing.Size(80, 16)
        Me.lklHelp_Acs.TabIndex = 3
        Me.lklHelp_Acs.TabStop = True
        Me.lklHelp_Acs.Text = "lklHelp"
        '
        'btnCancel_Acs
        '
        Me.btnCancel_Acs.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel_Acs.Location = New System.Drawing.Point(473, 12)
        Me.btnCancel_Acs.Name = "btnCancel_Acs"
        Me.btnCancel_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel_Acs.TabIndex = 2
        Me.btnCancel_Acs.Text = "キャンセル"
        '
        'btnNext_Acs
        '
        Me.btnNext_Acs.Location = New System.Drawing.Point(345, 12)
        Me.btnNext_Acs.Name = "btnNext_Acs"
        Me.btnNext_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnNext_Acs.TabIndex = 1
        Me.btnNext_Acs.Tag = "1"
        Me.btnNext_Acs.Text = "次へ"
        '
        'btnBack_Acs
        '
        Me.btnBack_Acs.Location = New System.Drawing.Point(233, 12)
        Me.btnBack_Acs.Name = "btnBack_Acs"
        Me.btnBack_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnBack_Acs.TabIndex = 0
        Me.btnBack_Acs.Tag = "-1"
        Me.btnBack_Acs.Text = "戻る"
        '
        'WizardBaseForm
        '
        Me.AcceptButton = Me.btnNext_Acs
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.CancelButton = Me.btnCancel_Acs
        Me.ClientSize = New System.Drawing.Size(594, 415)
        Me.Controls.Add(Me.pnlBottom_No)
        Me.Controls.Add(Me.pnlClient_No)
        Me.Controls.Add(Me.pnlTop_No)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WizardBaseForm"
        Me.Text = "WizardBase"
        Me.pnlTop_No.ResumeLayout(False)
        Me.pnlBottom_No.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
