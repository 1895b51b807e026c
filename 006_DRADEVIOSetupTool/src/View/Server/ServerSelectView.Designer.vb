Namespace View.Server

Partial Class ServerSelectView
    Inherits ServerListViewBase

    'Form は Dispose をオーバーライドして、コンポーネント一覧をクリーンアップします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            RemoveHandler Application.Idle, AddressOf myIdle
        End If
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnOk_Acs As System.Windows.Forms.Button

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOk_Acs = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lvwServerList_No
        '
        Me.lvwServerList_No.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwServerList_No.MultiSelect = False
        '
        'lklHelp_Acs
        '
        Me.lklHelp_Acs.TabIndex = 4
        '
        'btnClose_Acs
        '
        Me.btnClose_Acs.TabIndex = 3
        '
        'btnOk_Acs
        '
        Me.btnOk_Acs.Location = New System.Drawing.Point(350, 386)
        Me.btnOk_Acs.Name = "btnOk_Acs"
        Me.btnOk_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnOk_Acs.TabIndex = 2
        Me.btnOk_Acs.Text = "オーケー"
        '
        'ServerSelectView
        '
        Me.AcceptButton = Me.btnOk_Acs
        Me.CancelButton = Me.btnClose_Acs
        Me.ClientSize = New System.Drawing.Size(594, 415)
        Me.Controls.Add(Me.btnOk_Acs)
        Me.Name = "ServerSelectView"
        Me.Controls.SetChildIndex(Me.btnOk_Acs, 0)
        Me.Controls.SetChildIndex(Me.lblServerList_Acs, 0)
        Me.Controls.SetChildIndex(Me.lvwServerList_No, 0)
        Me.Controls.SetChildIndex(Me.lklHelp_Acs, 0)
        Me.Controls.SetChildIndex(Me.btnClose_Acs, 0)
        Me.ResumeLayout(False)

    End Sub

End Class

End Namespace
