Namespace View.ApplicationSetting.NotifySetting
    Partial Class FileNotificationPanel

        'フォームは、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        Friend WithEvents pnlBottom_No As System.Windows.Forms.Panel
        Friend WithEvents grpFile As System.Windows.Forms.GroupBox
        Friend WithEvents rdoFileAlways_Acs As System.Windows.Forms.RadioButton
        Friend WithEvents rdoFileSuccess_Acs As System.Windows.Forms.RadioButton
        Friend WithEvents rdoFileError_Acs As System.Windows.Forms.RadioButton
        Friend WithEvents chkFile_Acs As System.Windows.Forms.CheckBox
        Friend WithEvents ttlFile As System.Windows.Forms.ToolTip
        'メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更できます。  
        'コード エディタを使って変更しないでください。
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Me.pnlBottom_No = New System.Windows.Forms.Panel
            Me.grpFile = New System.Windows.Forms.GroupBox
            Me.rdoFileAlways_Acs = New System.Windows.Forms.RadioButton
            Me.rdoFileSuccess_Acs = New System.Windows.Forms.RadioButton
            Me.rdoFileError_Acs = New System.Windows.Forms.RadioButton
            Me.chkFile_Acs = New System.Windows.Forms.CheckBox
            Me.ttlFile = New System.Windows.Forms.ToolTip(Me.components)
            Me.pnlBottom_No.SuspendLayout()
            Me.grpFile.SuspendLayout()
            Me.SuspendLayout()
            '
            'pnlBottom_No
            '
            Me.pnlBottom_No.Controls.Add(Me.grpFile)
            Me.pnlBottom_No.Controls.Add(Me.chkFile_Acs)
            Me.pnlBottom_No.Dock = System.Windows.Forms.DockStyle.Fill
            Me.pnlBottom_No.Location = New System.Drawing.Point(0, 0)
            Me.pnlBottom_No.Name = "pnlBottom_No"
            Me.pnlBottom_No.Size = New System.Drawing.Size(442, 216)
            Me.pnlBottom_No.TabIndex = 2
            '
            'grpFile
            '
            Me.grpFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.grpFile.Controls.Add(Me.rdoFileAlways_Acs)
            Me.grpFile.Controls.Add(Me.rdoFileSuccess_Acs)
            Me.grpFile.Controls.Add(Me.rdoFileError_Acs)
            Me.grpFile.Enabled = False
            Me.grpFile.Location = New System.Drawing.Point(6, 96)
            Me.grpFile.Name = "grpFile"
            Me.grpFile.Size = New System.Drawing.Size(430, 79)
            Me.grpFile.TabIndex = 1
            Me.grpFile.TabStop = False
            Me.grpFile.Text = "イベント"
            '
            'rdoFileAlways_Acs
            '
            Me.rdoFileAlways_Acs.Location = New System.Drawing.Point(16, 56)
            Me.rdoFileAlways_Acs.Name = "rdoFileAlways_Acs"
            Me.rdoFileAlways_Acs.Size = New System.Drawing.Size(100, 20)
            Me.rdoFileAlways_Acs.TabIndex = 5
            Me.rdoFileAlways_Acs.Text = "オルウェイズ"
            '
            'rdoFileSuccess_Acs
            '
            Me.rdoFileSuccess_Acs.Location = New System.Drawing.Point(16, 36)
            Me.rdoFileSuccess_Acs.Name = "rdoFileSuccess_Acs"
            Me.rdoFileSuccess_Acs.Size = New System.Drawing.Size(100, 20)
            Me.rdoFileSuccess_Acs.TabIndex = 4
            Me.rdoFileSuccess_Acs.Text = "サクセス"
            '
            'rdoFileError_Acs
            '
            Me.rdoFileError_Acs.Checked = True
            Me.rdoFileError_Acs.Location = New System.Drawing.Point(16, 16)
            Me.rdoFileError_Acs.Name = "rdoFileError_Acs"
            Me.rdoFileError_Acs.Size = New System.Drawing.Size(100, 20)
            Me.rdoFileError_Acs.TabIndex = 3
            Me.rdoFileError_Acs.TabStop = True
            Me.rdoFileError_Acs.Text = "エラー"
            '
            'chkFile_Acs
            '
            Me.chkFile_Acs.Location = New System.Drawing.Point(5, 8)
            Me.chkFile_Acs.Name = "chkFile_Acs"
            Me.chkFile_Acs.Size = New System.Drawing.Size(211, 20)
            Me.chkFile_Acs.TabIndex = 0
            Me.chkFile_Acs.Text = "File通知"
            '
            'FileNotificationPanel
            '
            Me.Controls.Add(Me.pnlBottom_No)
            Me.Name = "FileNotificationPanel"
            Me.Size = New System.Drawing.Size(442, 216)
            Me.pnlBottom_No.ResumeLayout(False)
            Me.grpFile.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
