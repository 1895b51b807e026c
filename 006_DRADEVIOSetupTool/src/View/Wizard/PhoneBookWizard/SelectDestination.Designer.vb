Namespace View.Wizard.PhoneBookWizard
Partial Class SelectDestination
#Region "Windows フォーム デザイナで生成されたコード"
    ' Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' 使用されているリソースをすべてクリーンアップします。
    ''' </summary>
    '''<param name="disposing">マネージ リソースが破棄される場合 true、破棄されない場合は false です。</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' デザイナ サポートに必要なメソッドです。このメソッドの内容を
    ''' コード エディタで変更しないでください。
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDevice = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txtDevice_No = New System.Windows.Forms.TextBox
        Me.txtPassword_No = New System.Windows.Forms.TextBox
        Me.btnDevice_AcsD = New System.Windows.Forms.Button
        Me.chkIsSaveFile_Acs = New System.Windows.Forms.CheckBox
        Me.btnFile_AcsD = New System.Windows.Forms.Button
        Me.txtFile_No = New System.Windows.Forms.TextBox
        Me.lblFile = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblDevice
        '
        Me.lblDevice.Location = New System.Drawing.Point(8, 47)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(168, 16)
        Me.lblDevice.TabIndex = 0
        Me.lblDevice.Text = "書込み先デバイス"
        Me.lblDevice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(8, 84)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(168, 20)
        Me.lblPassword.TabIndex = 3
        Me.lblPassword.Text = "パスワード"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDevice_No
        '
        Me.txtDevice_No.Location = New System.Drawing.Point(176, 45)
        Me.txtDevice_No.Name = "txtDevice_No"
        Me.txtDevice_No.ReadOnly = True
        Me.txtDevice_No.Size = New System.Drawing.Size(260, 19)
        Me.txtDevice_No.TabIndex = 1
        '
        'txtPassword_No
        '
        Me.txtPassword_No.Location = New System.Drawing.Point(176, 80)
        Me.txtPassword_No.MaxLength = 64
        Me.txtPassword_No.Name = "txtPassword_No"
        Me.txtPassword_No.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword_No.Size = New System.Drawing.Size(184, 19)
        Me.txtPassword_No.TabIndex = 4
        '
        'btnDevice_AcsD
        '
        Me.btnDevice_AcsD.Location = New System.Drawing.Point(444, 41)
        Me.btnDevice_AcsD.Name = "btnDevice_AcsD"
        Me.btnDevice_AcsD.Size = New System.Drawing.Size(144, 29)
        Me.btnDevice_AcsD.TabIndex = 2
        Me.btnDevice_AcsD.Text = "参照..."
        '
        'chkIsSaveFile_Acs
        '
        Me.chkIsSaveFile_Acs.Location = New System.Drawing.Point(8, 164)
        Me.chkIsSaveFile_Acs.Name = "chkIsSaveFile_Acs"
        Me.chkIsSaveFile_Acs.Size = New System.Drawing.Size(208, 20)
        Me.chkIsSaveFile_Acs.TabIndex = 5
        Me.chkIsSaveFile_Acs.Text = "ファイルに保存する"
        '
        'btnFile_AcsD
        '
        Me.btnFile_AcsD.Location = New System.Drawing.Point(443, 193)
        Me.btnFile_AcsD.Name = "btnFile_AcsD"
        Me.btnFile_AcsD.Size = New System.Drawing.Size(144, 29)
        Me.btnFile_AcsD.TabIndex = 8
        Me.btnFile_AcsD.Text = "参照..."
        '
        'txtFile_No
        '
        Me.txtFile_No.Location = New System.Drawing.Point(176, 197)
        Me.txtFile_No.Name = "txtFile_No"
        Me.txtFile_No.ReadOnly = True
        Me.txtFile_No.Size = New System.Drawing.Size(256, 19)
        Me.txtFile_No.TabIndex = 7
        '
        'lblFile
        '
        Me.lblFile.Location = New System.Drawing.Point(7, 200)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(169, 16)
        Me.lblFile.TabIndex = 6
        Me.lblFile.Text = "書込み先デバイス"
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SelectDestination
        '
        Me.Controls.Add(Me.btnFile_AcsD)
        Me.Controls.Add(Me.txtFile_No)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.chkIsSaveFile_Acs)
        Me.Controls.Add(Me.btnDevice_AcsD)
        Me.Controls.Add(Me.txtPassword_No)
        Me.Controls.Add(Me.txtDevice_No)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.lblDevice)
        Me.Name = "SelectDestination"
        Me.Size = New System.Drawing.Size(594, 312)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDevice As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtDevice_No As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword_No As System.Windows.Forms.TextBox
    Friend WithEvents btnDevice_AcsD As System.Windows.Forms.Button
    Friend WithEvents btnFile_AcsD As System.Windows.Forms.Button
    Friend WithEvents txtFile_No As System.Windows.Forms.TextBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents chkIsSaveFile_Acs As System.Windows.Forms.CheckBox

#End Region

End Class
End Namespace
