Namespace View.ApplicationSetting.ScanSetting

    Partial Public Class ImageTypePanel

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer
        Friend WithEvents chkVisible_Acs As System.Windows.Forms.CheckBox
        Friend WithEvents cmbValue_No As System.Windows.Forms.ComboBox
        Friend WithEvents lblItemName_Acs As System.Windows.Forms.Label

#Region " Dispose "

        'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub
#End Region

        'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更できます。  
        'コード エディタを使って編集しないでください。
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.chkVisible_Acs = New System.Windows.Forms.CheckBox()
            Me.cmbValue_No = New System.Windows.Forms.ComboBox()
            Me.lblItemName_Acs = New System.Windows.Forms.Label()
            Me.SuspendLayout()
            '
            'chkVisible_Acs
            '
            Me.chkVisible_Acs.Location = New System.Drawing.Point(6, 16)
            Me.chkVisible_Acs.Name = "chkVisible_Acs"
            Me.chkVisible_Acs.Size = New System.Drawing.Size(180, 16)
            Me.chkVisible_Acs.TabIndex = 11
            Me.chkVisible_Acs.Text = "CheckBox1"
            '
            'cmbValue_No
            '
            Me.cmbValue_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.cmbValue_No.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbValue_No.DropDownWidth = 236
            Me.cmbValue_No.Location = New System.Drawing.Point(184, 49)
            Me.cmbValue_No.Name = "cmbValue_No"
            Me.cmbValue_No.Size = New System.Drawing.Size(236, 20)
            Me.cmbValue_No.TabIndex = 10
            '
            'lblItemName_Acs
            '
            Me.lblItemName_Acs.Location = New System.Drawing.Point(8, 50)
            Me.lblItemName_Acs.Name = "lblItemName_Acs"
            Me.lblItemName_Acs.Size = New System.Drawing.Size(179, 16)
            Me.lblItemName_Acs.TabIndex = 9
            '
            'ImageTypePanel
            '
            Me.Controls.Add(Me.chkVisible_Acs)
            Me.Controls.Add(Me.cmbValue_No)
            Me.Controls.Add(Me.lblItemName_Acs)
            Me.Name = "ImageTypePanel"
            Me.Size = New System.Drawing.Size(442, 105)
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
