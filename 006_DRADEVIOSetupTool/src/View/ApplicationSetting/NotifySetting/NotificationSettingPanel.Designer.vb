Namespace View.ApplicationSetting.NotifySetting
    Partial Class NotificationSettingPanel

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        Friend WithEvents grpNotification As System.Windows.Forms.GroupBox
        Friend WithEvents ttpNotification As System.Windows.Forms.ToolTip
        Friend WithEvents pnlBottom_No As System.Windows.Forms.Panel
        Friend WithEvents pnlList_No As System.Windows.Forms.Panel
        Friend WithEvents lvwNotification_No As System.Windows.Forms.ListView
        Friend WithEvents col0 As System.Windows.Forms.ColumnHeader
        Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
        Friend WithEvents col2 As System.Windows.Forms.ColumnHeader
        Friend WithEvents timerFocus As System.Windows.Forms.Timer
        'メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更できます。  
        'コード エディタを使って変更しないでください。
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Me.grpNotification = New System.Windows.Forms.GroupBox
            Me.pnlList_No = New System.Windows.Forms.Panel
            Me.lvwNotification_No = New System.Windows.Forms.ListView
            Me.col0 = New System.Windows.Forms.ColumnHeader
            Me.col1 = New System.Windows.Forms.ColumnHeader
            Me.col2 = New System.Windows.Forms.ColumnHeader
            Me.pnlBottom_No = New System.Windows.Forms.Panel
            Me.ttpNotification = New System.Windows.Forms.ToolTip(Me.components)
            Me.timerFocus = New System.Windows.Forms.Timer(Me.components)
            Me.grpNotification.SuspendLayout()
            Me.pnlList_No.SuspendLayout()
            Me.SuspendLayout()
            '
            'grpNotification
            '
            Me.grpNotification.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.grpNotification.Controls.Add(Me.pnlList_No)
            Me.grpNotification.Controls.Add(Me.pnlBottom_No)
            Me.grpNotification.Location = New System.Drawing.Point(4, 16)
            Me.grpNotification.Name = "grpNotification"
            Me.grpNotification.Size = New System.Drawing.Size(448, 351)
            Me.grpNotification.TabIndex = 0
            Me.grpNotification.TabStop = False
            Me.grpNotification.Text = "通知設定"
            '
            'pnlList_No
            '
            Me.pnlList_No.Controls.Add(Me.lvwNotification_No)
            Me.pnlList_No.Dock = System.Windows.Forms.DockStyle.Fill
            Me.pnlList_No.Location = New System.Drawing.Point(3, 15)
            Me.pnlList_No.Name = "pnlList_No"
            Me.pnlList_No.Size = New System.Drawing.Size(442, 117)
            Me.pnlList_No.TabIndex = 0
            '
            'lvwNotification_No
            '
            Me.lvwNotification_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.lvwNotification_No.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col0, Me.col1, Me.col2})
            Me.lvwNotification_No.FullRowSelect = True
            Me.lvwNotification_No.GridLines = True
            Me.lvwNotification_No.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.lvwNotification_No.HideSelection = False
            Me.lvwNotification_No.Location = New System.Drawing.Point(4, 4)
            Me.lvwNotification_No.Name = "lvwNotification_No"
            Me.lvwNotification_No.Size = New System.Drawing.Size(432, 112)
            Me.lvwNotification_No.TabIndex = 0
            Me.lvwNotification_No.UseCompatibleStateImageBehavior = False
            Me.lvwNotification_No.View = System.Windows.Forms.View.Details
            '
            'col0
            '
            Me.col0.Text = "有効"
            Me.col0.Width = 81
            '
            'col1
            '
            Me.col1.Text = "種類"
            Me.col1.Width = 147
            '
            'col2
            '
            Me.col2.Text = "通知タイミング"
            Me.col2.Width = 188
            '
            'pnlBottom_No
            '
            Me.pnlBottom_No.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.pnlBottom_No.Location = New System.Drawing.Point(3, 132)
            Me.pnlBottom_No.Name = "pnlBottom_No"
            Me.pnlBottom_No.Size = New System.Drawing.Size(442, 216)
            Me.pnlBottom_No.TabIndex = 1
            '
            'NotificationSettingPanel
            '
            Me.Controls.Add(Me.grpNotification)
            Me.Name = "NotificationSettingPanel"
            Me.Size = New System.Drawing.Size(456, 369)
            Me.grpNotification.ResumeLayout(False)
            Me.pnlList_No.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
