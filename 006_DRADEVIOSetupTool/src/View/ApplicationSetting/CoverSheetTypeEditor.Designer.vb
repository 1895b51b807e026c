Namespace View.ApplicationSetting
Partial Class CoverSheetTypeEditor
    Inherits DRADEVIO.SetupTool.View.ApplicationSetting.SettingPanelBase

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナに必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents cmbButtonKind_No As System.Windows.Forms.ComboBox
    Friend WithEvents txtMessage_No As System.Windows.Forms.TextBox
    Friend WithEvents lblButtonKind_Acs As System.Windows.Forms.Label
    Friend WithEvents lblMessage_Acs As System.Windows.Forms.Label
    Friend WithEvents chkEnable_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents ttpRef As System.Windows.Forms.ToolTip
    Friend WithEvents grpItem As System.Windows.Forms.GroupBox
    Friend WithEvents btnReference_AcsD As System.Windows.Forms.Button
    Friend WithEvents txtValue_No As System.Windows.Forms.TextBox
    Friend WithEvents lblValue_Acs As System.Windows.Forms.Label
    Friend WithEvents txtButtonName_No As System.Windows.Forms.TextBox
    Friend WithEvents txtItemName_No As System.Windows.Forms.TextBox
    Friend WithEvents lblButtonName_Acs As System.Windows.Forms.Label
    Friend WithEvents lblItemName_Acs As System.Windows.Forms.Label
    Friend WithEvents lblMaxStr As System.Windows.Forms.Label
    Friend WithEvents timerFocus As System.Windows.Forms.Timer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grpItem = New System.Windows.Forms.GroupBox
        Me.lblMaxStr = New System.Windows.Forms.Label
        Me.btnReference_AcsD = New System.Windows.Forms.Button
        Me.txtValue_No = New System.Windows.Forms.TextBox
        Me.lblValue_Acs = New System.Windows.Forms.Label
        Me.cmbButtonKind_No = New System.Windows.Forms.ComboBox
        Me.txtMessage_No = New System.Windows.Forms.TextBox
        Me.txtButtonName_No = New System.Windows.Forms.TextBox
        Me.txtItemName_No = New System.Windows.Forms.TextBox
        Me.lblButtonKind_Acs = New System.Windows.Forms.Label
        Me.lblMessage_Acs = New System.Windows.Forms.Label
        Me.lblButtonName_Acs = New System.Windows.Forms.Label
        Me.lblItemName_Acs = New System.Windows.Forms.Label
        Me.chkEnable_Acs = New System.Windows.Forms.CheckBox
        Me.ttpRef = New System.Windows.Forms.ToolTip(Me.components)
        Me.timerFocus = New System.Windows.Forms.Timer(Me.components)
        Me.grpItem.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpItem
        '
        Me.grpItem.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.grpItem.Controls.Add(Me.lblMaxStr)
        Me.grpItem.Controls.Add(Me.btnReference_AcsD)
        Me.grpItem.Controls.Add(Me.txtValue_No)
        Me.grpItem.Controls.Add(Me.lblValue_Acs)
        Me.grpItem.Controls.Add(Me.cmbButtonKind_No)
        Me.grpItem.Controls.Add(Me.txtMessage_No)
        Me.grpItem.Controls.Add(Me.txtButtonName_No)
        Me.grpItem.Controls.Add(Me.txtItemName_No)
        Me.grpItem.Controls.Add(Me.lblButtonKind_Acs)
        Me.grpItem.Controls.Add(Me.lblMessage_Acs)
        Me.grpItem.Controls.Add(Me.lblButtonName_Acs)
        Me.grpItem.Controls.Add(Me.lblItemName_Acs)
        Me.grpItem.Enabled = False
        Me.grpItem.Location = New System.Drawing.Point(4, 16)
        Me.grpItem.Name = "grpItem"
        Me.grpItem.Size = New System.Drawing.Size(448, 352)
        Me.grpItem.TabIndex = 12
        Me.grpItem.TabStop = False
        '
        'lblMaxStr
        '
        Me.lblMaxStr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMaxStr.Location = New System.Drawing.Point(324, 61)
        Me.lblMaxStr.Name = "lblMaxStr"
        Me.lblMaxStr.Size = New System.Drawing.Size(120, 16)
        Me.lblMaxStr.TabIndex = 19
        Me.lblMaxStr.Text = "(半角16文字)"
        Me.lblMaxStr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnReference_AcsD
        '
        Me.btnReference_AcsD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReference_AcsD.Location = New System.Drawing.Point(296, 184)
        Me.btnReference_AcsD.Name = "btnReference_AcsD"
        Me.btnReference_AcsD.Size = New System.Drawing.Size(144, 29)
        Me.btnReference_AcsD.TabIndex = 11
        Me.btnReference_AcsD.Text = "参照"
        '
        'txtValue_No
        '
        Me.txtValue_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValue_No.Location = New System.Drawing.Point(172, 188)
        Me.txtValue_No.Name = "txtValue_No"
        Me.txtValue_No.Size = New System.Drawing.Size(116, 19)
        Me.txtValue_No.TabIndex = 10
        '
        'lblValue_Acs
        '
        Me.lblValue_Acs.Location = New System.Drawing.Point(12, 192)
        Me.lblValue_Acs.Name = "lblValue_Acs"
        Me.lblValue_Acs.Size = New System.Drawing.Size(156, 16)
        Me.lblValue_Acs.TabIndex = 9
        Me.lblValue_Acs.Text = "デフォルト"
        Me.lblValue_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbButtonKind_No
        '
        Me.cmbButtonKind_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbButtonKind_No.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbButtonKind_No.Location = New System.Drawing.Point(172, 124)
        Me.cmbButtonKind_No.Name = "cmbButtonKind_No"
        Me.cmbButtonKind_No.Size = New System.Drawing.Size(268, 20)
        Me.cmbButtonKind_No.TabIndex = 8
        '
        'txtMessage_No
        '
        Me.txtMessage_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessage_No.Location = New System.Drawing.Point(172, 92)
        Me.txtMessage_No.Name = "txtMessage_No"
        Me.txtMessage_No.Size = New System.Drawing.Size(268, 19)
        Me.txtMessage_No.TabIndex = 6
        '
        'txtButtonName_No
        '
        Me.txtButtonName_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtButtonName_No.Location = New System.Drawing.Point(172, 60)
        Me.txtButtonName_No.Name = "txtButtonName_No"
        Me.txtButtonName_No.Size = New System.Drawing.Size(148, 19)
        Me.txtButtonName_No.TabIndex = 4
        '
        'txtItemName_No
        '
        Me.txtItemName_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItemName_No.Location = New System.Drawing.Point(172, 28)
        Me.txtItemName_No.Name = "txtItemName_No"
        Me.txtItemName_No.ReadOnly = True
        Me.txtItemName_No.Size = New System.Drawing.Size(268, 19)
        Me.txtItemName_No.TabIndex = 2
        '
        'lblButtonKind_Acs
        '
        Me.lblButtonKind_Acs.Location = New System.Drawing.Point(12, 124)
        Me.lblButtonKind_Acs.Name = "lblButtonKind_Acs"
        Me.lblButtonKind_Acs.Size = New System.Drawing.Size(156, 20)
        Me.lblButtonKind_Acs.TabIndex = 7
        Me.lblButtonKind_Acs.Text = "ボタン種類"
        Me.lblButtonKind_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMessage_Acs
        '
        Me.lblMessage_Acs.Location = New System.Drawing.Point(12, 92)
        Me.lblMessage_Acs.Name = "lblMessage_Acs"
        Me.lblMessage_Acs.Size = New System.Drawing.Size(156, 20)
        Me.lblMessage_Acs.TabIndex = 5
        Me.lblMessage_Acs.Text = "パネル表示メッセージ"
        Me.lblMessage_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblButtonName_Acs
        '
        Me.lblButtonName_Acs.Location = New System.Drawing.Point(12, 60)
        Me.lblButtonName_Acs.Name = "lblButtonName_Acs"
        Me.lblButtonName_Acs.Size = New System.Drawing.Size(156, 20)
        Me.lblButtonName_Acs.TabIndex = 3
        Me.lblButtonName_Acs.Text = "ボタン名称"
        Me.lblButtonName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemName_Acs
        '
        Me.lblItemName_Acs.Location = New System.Drawing.Point(12, 28)
        Me.lblItemName_Acs.Name = "lblItemName_Acs"
        Me.lblItemName_Acs.Size = New System.Drawing.Size(156, 20)
        Me.lblItemName_Acs.TabIndex = 1
        Me.lblItemName_Acs.Text = "機能名"
        Me.lblItemName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkEnable_Acs
        '
        Me.chkEnable_Acs.Location = New System.Drawing.Point(12, 16)
        Me.chkEnable_Acs.Name = "chkEnable_Acs"
        Me.chkEnable_Acs.Size = New System.Drawing.Size(248, 20)
        Me.chkEnable_Acs.TabIndex = 0
        Me.chkEnable_Acs.Text = "CheckBox1"
        '
        'CoverSheetTypeEditor
        '
        Me.Controls.Add(Me.chkEnable_Acs)
        Me.Controls.Add(Me.grpItem)
        Me.Name = "CoverSheetTypeEditor"
        Me.Size = New System.Drawing.Size(456, 369)
        Me.grpItem.ResumeLayout(False)
        Me.grpItem.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
