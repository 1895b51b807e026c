Namespace View.Wizard.PhoneBookWizard

Partial Class DeviceSelectDialog
    Inherits BaseForm

#Region " Windows フォーム デザイナで生成されたコード "
    Private components As System.ComponentModel.IContainer
    Friend WithEvents col0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lklHelp_Acs As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDeviceList_Acs As System.Windows.Forms.Label
    Friend WithEvents btnCancel_Acs As System.Windows.Forms.Button
    Friend WithEvents btnOk_Acs As System.Windows.Forms.Button
    Friend WithEvents col2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents imgDeviceList As System.Windows.Forms.ImageList
    Friend WithEvents lvwDeviceList_No As System.Windows.Forms.ListView
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeviceSelectDialog))
        Me.lblDeviceList_Acs = New System.Windows.Forms.Label
        Me.lvwDeviceList_No = New System.Windows.Forms.ListView
        Me.col0 = New System.Windows.Forms.ColumnHeader
        Me.col1 = New System.Windows.Forms.ColumnHeader
        Me.col2 = New System.Windows.Forms.ColumnHeader
        Me.imgDeviceList = New System.Windows.Forms.ImageList(Me.components)
        Me.btnCancel_Acs = New System.Windows.Forms.Button
        Me.lklHelp_Acs = New System.Windows.Forms.LinkLabel
        Me.btnOk_Acs = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'lblDeviceList_Acs
        '
        Me.lblDeviceList_Acs.Location = New System.Drawing.Point(6, 8)
        Me.lblDeviceList_Acs.Name = "lblDeviceList_Acs"
        Me.lblDeviceList_Acs.Size = New System.Drawing.Size(274, 16)
        Me.lblDeviceList_Acs.TabIndex = 0
        Me.lblDeviceList_Acs.Text = "デバイスリスト"
        Me.lblDeviceList_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvwDeviceList_No
        '
        Me.lvwDeviceList_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwDeviceList_No.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col0, Me.col1, Me.col2})
        Me.lvwDeviceList_No.FullRowSelect = True
        Me.lvwDeviceList_No.GridLines = True
        Me.lvwDeviceList_No.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwDeviceList_No.HideSelection = False
        Me.lvwDeviceList_No.Location = New System.Drawing.Point(5, 27)
        Me.lvwDeviceList_No.MultiSelect = False
        Me.lvwDeviceList_No.Name = "lvwDeviceList_No"
        Me.lvwDeviceList_No.Size = New System.Drawing.Size(583, 345)
        Me.lvwDeviceList_No.SmallImageList = Me.imgDeviceList
        Me.lvwDeviceList_No.TabIndex = 1
        Me.lvwDeviceList_No.UseCompatibleStateImageBehavior = False
        Me.lvwDeviceList_No.View = System.Windows.Forms.View.Details
        '
        'col0
        '
        Me.col0.Text = "アドレス"
        Me.col0.Width = 170
        '
        'col1
        '
        Me.col1.Text = "モデル名"
        Me.col1.Width = 186
        '
        'col2
        '
        Me.col2.Text = "ニックネーム"
        Me.col2.Width = 195
        '
        'imgDeviceList
        '
        Me.imgDeviceList.ImageStream = CType(resources.GetObject("imgDeviceList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgDeviceList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgDeviceList.Images.SetKeyName(0, "")
        '
        'btnCancel_Acs
        '
        Me.btnCancel_Acs.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel_Acs.Location = New System.Drawing.Point(480, 386)
        Me.btnCancel_Acs.Name = "btnCancel_Acs"
        Me.btnCancel_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel_Acs.TabIndex = 3
        Me.btnCancel_Acs.Text = "キャンセル"
        '
        'lklHelp_Acs
        '
        Me.lklHelp_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lklHelp_Acs.Location = New System.Drawing.Point(12, 392)
        Me.lklHelp_Acs.Name = "lklHelp_Acs"
        Me.lklHelp_Acs.Size = New System.Drawing.Size(88, 16)
        Me.lklHelp_Acs.TabIndex = 4
        Me.lklHelp_Acs.TabStop = True
        Me.lklHelp_Acs.Text = "Help"
        Me.lklHelp_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOk_Acs
        '
        Me.btnOk_Acs.Location = New System.Drawing.Point(350, 386)
        Me.btnOk_Acs.Name = "btnOk_Acs"
        Me.btnOk_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnOk_Acs.TabIndex = 2
        Me.btnOk_Acs.Text = "オーケー"
        '
        'DeviceSelectDialog
        '
        Me.AcceptButton = Me.btnOk_Acs
        Me.CancelButton = Me.btnCancel_Acs
        Me.ClientSize = New System.Drawing.Size(594, 415)
        Me.Controls.Add(Me.btnOk_Acs)
        Me.Controls.Add(Me.lklHelp_Acs)
        Me.Controls.Add(Me.btnCancel_Acs)
        Me.Controls.Add(Me.lvwDeviceList_No)
        Me.Controls.Add(Me.lblDeviceList_Acs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_ImportAddress.html#addressbook2")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeviceSelectDialog"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class

End Namespace
