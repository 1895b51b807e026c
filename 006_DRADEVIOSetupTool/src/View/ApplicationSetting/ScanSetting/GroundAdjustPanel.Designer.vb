Namespace View.ApplicationSetting.ScanSetting

    Partial Public Class GroundAdjustPanel

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer
        Friend WithEvents chkVisible_Acs As System.Windows.Forms.CheckBox
        Friend WithEvents nmcManual_No As System.Windows.Forms.NumericUpDown
        Friend WithEvents cmbValue_No As System.Windows.Forms.ComboBox
        Friend WithEvents lblItemName_Acs As System.Windows.Forms.Label
        Friend WithEvents lblManual As System.Windows.Forms.Label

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
            Me.lblManual = New System.Windows.Forms.Label()
            Me.nmcManual_No = New System.Windows.Forms.NumericUpDown()
            Me.cmbValue_No = New System.Windows.Forms.ComboBox()
            Me.lblItemName_Acs = New System.Windows.Forms.Label()
            CType(Me.nmcManual_No, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'chkVisible_Acs
            '
            Me.chkVisible_Acs.Location = New System.Drawing.Point(6, 16)
            Me.chkVisible_Acs.Name = "chkVisible_Acs"
            Me.chkVisible_Acs.Size = New System.Drawing.Size(180, 16)
            Me.chkVisible_Acs.TabIndex = 18
            Me.chkVisible_Acs.Text = "CheckBox1"
            '
            'lblManual
            '
            Me.lblManual.Location = New System.Drawing.Point(240, 77)
            Me.lblManual.Name = "lblManual"
            Me.lblManual.Size = New System.Drawing.Size(72, 16)
            Me.lblManual.TabIndex = 17
            '
            'nmcManual_No
            '
            Me.nmcManual_No.Location = New System.Drawing.Point(184, 77)
            Me.nmcManual_No.Name = "nmcManual_No"
            Me.nmcManual_No.Size = New System.Drawing.Size(56, 19)
            Me.nmcManual_No.TabIndex = 16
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
            Me.cmbValue_No.TabIndex = 15
            '
            'lblItemName_Acs
            '
            Me.lblItemName_Acs.Location = New System.Drawing.Point(8, 50)
            Me.lblItemName_Acs.Name = "lblItemName_Acs"
            Me.lblItemName_Acs.Size = New System.Drawing.Size(179, 16)
            Me.lblItemName_Acs.TabIndex = 14
            '
            'GroundAdjustPanel
            '
            Me.Controls.Add(Me.chkVisible_Acs)
            Me.Controls.Add(Me.lblManual)
            Me.Controls.Add(Me.nmcManual_No)
            Me.Controls.Add(Me.cmbValue_No)
            Me.Controls.Add(Me.lblItemName_Acs)
            Me.Name = "GroundAdjustPanel"
            Me.Size = New System.Drawing.Size(442, 105)
            CType(Me.nmcManual_No, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
