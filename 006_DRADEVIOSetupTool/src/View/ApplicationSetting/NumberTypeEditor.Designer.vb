Namespace View.ApplicationSetting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NumberTypeEditor
    Inherits DRADEVIO.SetupTool.View.ApplicationSetting.SettingPanelBase

    'Form は Dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnReference_AcsD As System.Windows.Forms.Button
    Friend WithEvents txtValue_No As System.Windows.Forms.TextBox
    Friend WithEvents lblValue_Acs As System.Windows.Forms.Label

    Friend WithEvents grpEditor_No As System.Windows.Forms.GroupBox

    Friend WithEvents ttpRefType As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbButtonKind_No As System.Windows.Forms.ComboBox
    Friend WithEvents txtMessage_No As System.Windows.Forms.TextBox
    Friend WithEvents txtItemName_No As System.Windows.Forms.TextBox
    Friend WithEvents txtFunction_No As System.Windows.Forms.TextBox
    Friend WithEvents lblButtonKind_Acs As System.Windows.Forms.Label
    Friend WithEvents lblMessage_Acs As System.Windows.Forms.Label
    Friend WithEvents lblName_Acs As System.Windows.Forms.Label
    Friend WithEvents lblFunction_Acs As System.Windows.Forms.Label
    Friend WithEvents chkEnable_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents lbltemName_No As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.grpEditor_No = New System.Windows.Forms.GroupBox()
        Me.btnReference_AcsD = New System.Windows.Forms.Button()
        Me.txtValue_No = New System.Windows.Forms.TextBox()
        Me.lblValue_Acs = New System.Windows.Forms.Label()
        Me.ttpRefType = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbltemName_No = New System.Windows.Forms.Label()
        Me.cmbButtonKind_No = New System.Windows.Forms.ComboBox()
        Me.txtMessage_No = New System.Windows.Forms.TextBox()
        Me.txtItemName_No = New System.Windows.Forms.TextBox()
        Me.txtFunction_No = New System.Windows.Forms.TextBox()
        Me.lblButtonKind_Acs = New System.Windows.Forms.Label()
        Me.lblMessage_Acs = New System.Windows.Forms.Label()
        Me.lblName_Acs = New System.Windows.Forms.Label()
        Me.lblFunction_Acs = New System.Windows.Forms.Label()
        Me.chkEnable_Acs = New System.Windows.Forms.CheckBox()
        Me.grpEditor_No.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpEditor_No
        '
        Me.grpEditor_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpEditor_No.Controls.Add(Me.btnReference_AcsD)
        Me.grpEditor_No.Controls.Add(Me.txtValue_No)
        Me.grpEditor_No.Controls.Add(Me.lblValue_Acs)
        Me.grpEditor_No.Location = New System.Drawing.Point(4, 188)
        Me.grpEditor_No.Name = "grpEditor_No"
        Me.grpEditor_No.Size = New System.Drawing.Size(448, 180)
        Me.grpEditor_No.TabIndex = 1
        Me.grpEditor_No.TabStop = False
        Me.grpEditor_No.Text = "Type Information"
        '
        'btnReference_AcsD
        '
        Me.btnReference_AcsD.Location = New System.Drawing.Point(220, 61)
        Me.btnReference_AcsD.Name = "btnReference_AcsD"
        Me.btnReference_AcsD.Size = New System.Drawing.Size(75, 23)
        Me.btnReference_AcsD.TabIndex = 2
        Me.btnReference_AcsD.Text = "Ref."
        Me.ttpRefType.SetToolTip(Me.btnReference_AcsD, "カバーシートの一覧を参照します。")
        '
        'txtValue_No
        '
        Me.txtValue_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValue_No.Location = New System.Drawing.Point(116, 31)
        Me.txtValue_No.Name = "txtValue_No"
        Me.txtValue_No.Size = New System.Drawing.Size(324, 19)
        Me.txtValue_No.TabIndex = 1
        '
        'lblValue_Acs
        '
        Me.lblValue_Acs.Location = New System.Drawing.Point(9, 33)
        Me.lblValue_Acs.Name = "lblValue_Acs"
        Me.lblValue_Acs.Size = New System.Drawing.Size(104, 16)
        Me.lblValue_Acs.TabIndex = 0
        Me.lblValue_Acs.Text = "Default Value"
        Me.lblValue_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ttpRefType
        '
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lbltemName_No)
        Me.GroupBox1.Controls.Add(Me.cmbButtonKind_No)
        Me.GroupBox1.Controls.Add(Me.txtMessage_No)
        Me.GroupBox1.Controls.Add(Me.txtItemName_No)
        Me.GroupBox1.Controls.Add(Me.txtFunction_No)
        Me.GroupBox1.Controls.Add(Me.lblButtonKind_Acs)
        Me.GroupBox1.Controls.Add(Me.lblMessage_Acs)
        Me.GroupBox1.Controls.Add(Me.lblName_Acs)
        Me.GroupBox1.Controls.Add(Me.lblFunction_Acs)
        Me.GroupBox1.Controls.Add(Me.chkEnable_Acs)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 164)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'lbltemName_No
        '
        Me.lbltemName_No.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbltemName_No.Location = New System.Drawing.Point(352, 61)
        Me.lbltemName_No.Name = "lbltemName_No"
        Me.lbltemName_No.Size = New System.Drawing.Size(92, 16)
        Me.lbltemName_No.TabIndex = 21
        Me.lbltemName_No.Text = "(半角16文字)"
        Me.lbltemName_No.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbButtonKind_No
        '
        Me.cmbButtonKind_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbButtonKind_No.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbButtonKind_No.Location = New System.Drawing.Point(120, 124)
        Me.cmbButtonKind_No.Name = "cmbButtonKind_No"
        Me.cmbButtonKind_No.Size = New System.Drawing.Size(320, 20)
        Me.cmbButtonKind_No.TabIndex = 8
        '
        'txtMessage_No
        '
        Me.txtMessage_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessage_No.Location = New System.Drawing.Point(120, 92)
        Me.txtMessage_No.Name = "txtMessage_No"
        Me.txtMessage_No.Size = New System.Drawing.Size(320, 19)
        Me.txtMessage_No.TabIndex = 6
        '
        'txtItemName_No
        '
        Me.txtItemName_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItemName_No.Location = New System.Drawing.Point(120, 60)
        Me.txtItemName_No.Name = "txtItemName_No"
        Me.txtItemName_No.Size = New System.Drawing.Size(228, 19)
        Me.txtItemName_No.TabIndex = 4
        '
        'txtFunction_No
        '
        Me.txtFunction_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFunction_No.Location = New System.Drawing.Point(120, 28)
        Me.txtFunction_No.Name = "txtFunction_No"
        Me.txtFunction_No.ReadOnly = True
        Me.txtFunction_No.Size = New System.Drawing.Size(320, 19)
        Me.txtFunction_No.TabIndex = 2
        '
        'lblButtonKind_Acs
        '
        Me.lblButtonKind_Acs.Location = New System.Drawing.Point(12, 124)
        Me.lblButtonKind_Acs.Name = "lblButtonKind_Acs"
        Me.lblButtonKind_Acs.Size = New System.Drawing.Size(108, 20)
        Me.lblButtonKind_Acs.TabIndex = 7
        Me.lblButtonKind_Acs.Text = "ボタン種類"
        Me.lblButtonKind_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMessage_Acs
        '
        Me.lblMessage_Acs.Location = New System.Drawing.Point(12, 92)
        Me.lblMessage_Acs.Name = "lblMessage_Acs"
        Me.lblMessage_Acs.Size = New System.Drawing.Size(108, 20)
        Me.lblMessage_Acs.TabIndex = 5
        Me.lblMessage_Acs.Text = "パネル表示メッセージ"
        Me.lblMessage_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName_Acs
        '
        Me.lblName_Acs.Location = New System.Drawing.Point(12, 60)
        Me.lblName_Acs.Name = "lblName_Acs"
        Me.lblName_Acs.Size = New System.Drawing.Size(108, 20)
        Me.lblName_Acs.TabIndex = 3
        Me.lblName_Acs.Text = "ボタン名称"
        Me.lblName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFunction_Acs
        '
        Me.lblFunction_Acs.Location = New System.Drawing.Point(12, 28)
        Me.lblFunction_Acs.Name = "lblFunction_Acs"
        Me.lblFunction_Acs.Size = New System.Drawing.Size(108, 20)
        Me.lblFunction_Acs.TabIndex = 1
        Me.lblFunction_Acs.Text = "機能名"
        Me.lblFunction_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkEnable_Acs
        '
        Me.chkEnable_Acs.Location = New System.Drawing.Point(8, 0)
        Me.chkEnable_Acs.Name = "chkEnable_Acs"
        Me.chkEnable_Acs.Size = New System.Drawing.Size(160, 16)
        Me.chkEnable_Acs.TabIndex = 0
        Me.chkEnable_Acs.Text = "CheckBox1"
        '
        'NumberTypeEditor
        '
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpEditor_No)
        Me.Name = "NumberTypeEditor"
        Me.Size = New System.Drawing.Size(456, 369)
        Me.grpEditor_No.ResumeLayout(False)
        Me.grpEditor_No.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
