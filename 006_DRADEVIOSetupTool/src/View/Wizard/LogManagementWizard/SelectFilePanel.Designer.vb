Namespace View.Wizard.LogManagementWizard
Partial Class SelectFilePanel
    Inherits DRADEVIO.SetupTool.View.Wizard.LogManagementWizard.LogManagementPanelBase

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナに必要なものです。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents txtFile_No As System.Windows.Forms.TextBox
    Friend WithEvents btnBrows_AcsD As System.Windows.Forms.Button
    Friend WithEvents chkFileDelete_Acs As System.Windows.Forms.CheckBox


    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要なものです。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblFile = New System.Windows.Forms.Label
        Me.txtFile_No = New System.Windows.Forms.TextBox
        Me.btnBrows_AcsD = New System.Windows.Forms.Button
        Me.chkFileDelete_Acs = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'lblFile
        '
        Me.lblFile.Location = New System.Drawing.Point(8, 47)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(152, 16)
        Me.lblFile.TabIndex = 0
        Me.lblFile.Text = "保存先ファイル"
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFile_No
        '
        Me.txtFile_No.Location = New System.Drawing.Point(160, 45)
        Me.txtFile_No.Name = "txtFile_No"
        Me.txtFile_No.ReadOnly = True
        Me.txtFile_No.Size = New System.Drawing.Size(276, 19)
        Me.txtFile_No.TabIndex = 1
        '
        'btnBrows_AcsD
        '
        Me.btnBrows_AcsD.Location = New System.Drawing.Point(444, 41)
        Me.btnBrows_AcsD.Name = "btnBrows_AcsD"
        Me.btnBrows_AcsD.Size = New System.Drawing.Size(144, 29)
        Me.btnBrows_AcsD.TabIndex = 2
        Me.btnBrows_AcsD.Text = "参照..."
        '
        'chkFileDelete_Acs
        '
        Me.chkFileDelete_Acs.Location = New System.Drawing.Point(160, 81)
        Me.chkFileDelete_Acs.Name = "chkFileDelete_Acs"
        Me.chkFileDelete_Acs.Size = New System.Drawing.Size(288, 19)
        Me.chkFileDelete_Acs.TabIndex = 3
        Me.chkFileDelete_Acs.Text = "サーバにファイルを残す"
        '
        'SelectFilePanel
        '
        Me.Controls.Add(Me.chkFileDelete_Acs)
        Me.Controls.Add(Me.btnBrows_AcsD)
        Me.Controls.Add(Me.txtFile_No)
        Me.Controls.Add(Me.lblFile)
        Me.Name = "SelectFilePanel"
        Me.Size = New System.Drawing.Size(594, 312)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class

End Namespace
