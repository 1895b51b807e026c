Option Strict On

Namespace View
Partial Class DeviceSelectView
    Inherits DRADEVIO.SetupTool.View.BaseForm

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                Me.myDestructor()
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents mnuDeviceList As System.Windows.Forms.MainMenu
    Friend WithEvents imgDeviceList As System.Windows.Forms.ImageList
    Friend WithEvents ctmDeviceList As System.Windows.Forms.ContextMenu
    Friend WithEvents tmrDeviceList As System.Windows.Forms.Timer
    Friend WithEvents mnuLine4 As System.Windows.Forms.MenuItem
    Friend WithEvents ctmOpenDevice As System.Windows.Forms.MenuItem
    Friend WithEvents ttpDeviceList As System.Windows.Forms.ToolTip
    Friend WithEvents lvwDeviceList_No As System.Windows.Forms.ListView
    Friend WithEvents btnOpenDevice_AcsD As System.Windows.Forms.Button
    Friend WithEvents lklHelp_Acs As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlRight_No As System.Windows.Forms.Panel
    Friend WithEvents lblDeviceList_Acs As System.Windows.Forms.Label
    Friend WithEvents mnuDevice As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenDevice As System.Windows.Forms.MenuItem
    Friend WithEvents col3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents pnlBottom_No As System.Windows.Forms.Panel
    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。
    ' コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeviceSelectView))
        Me.mnuDeviceList = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuDevice = New System.Windows.Forms.MenuItem
        Me.mnuOpenDevice = New System.Windows.Forms.MenuItem
        Me.mnuLine4 = New System.Windows.Forms.MenuItem
        Me.imgDeviceList = New System.Windows.Forms.ImageList(Me.components)
        Me.ctmDeviceList = New System.Windows.Forms.ContextMenu
        Me.ctmOpenDevice = New System.Windows.Forms.MenuItem
        Me.lklHelp_Acs = New System.Windows.Forms.LinkLabel
        Me.tmrDeviceList = New System.Windows.Forms.Timer(Me.components)
        Me.ttpDeviceList = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnOpenDevice_AcsD = New System.Windows.Forms.Button
        Me.lvwDeviceList_No = New System.Windows.Forms.ListView
        Me.col0 = New System.Windows.Forms.ColumnHeader
        Me.col1 = New System.Windows.Forms.ColumnHeader
        Me.col2 = New System.Windows.Forms.ColumnHeader
        Me.col3 = New System.Windows.Forms.ColumnHeader
        Me.pnlRight_No = New System.Windows.Forms.Panel
        Me.lblDeviceList_Acs = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.pnlBottom_No = New System.Windows.Forms.Panel
        Me.pnlRight_No.SuspendLayout()
        Me.pnlBottom_No.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuDeviceList
        '
        Me.mnuDeviceList.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDevice})
        '
        'mnuDevice
        '
        Me.mnuDevice.Index = 0
        Me.mnuDevice.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOpenDevice, Me.mnuLine4})
        Me.mnuDevice.MergeOrder = 1
        Me.mnuDevice.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.mnuDevice.Text = "mnuDevice"
        '
        'mnuOpenDevice
        '
        Me.mnuOpenDevice.Enabled = False
        Me.mnuOpenDevice.Index = 0
        Me.mnuOpenDevice.Text = "mnuOpenDevice"
        '
        'mnuLine4
        '
        Me.mnuLine4.Index = 1
        Me.mnuLine4.Text = "mnuLine4"
        '
        'imgDeviceList
        '
        Me.imgDeviceList.ImageStream = CType(resources.GetObject("imgDeviceList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgDeviceList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgDeviceList.Images.SetKeyName(0, "")
        Me.imgDeviceList.Images.SetKeyName(1, "")
        Me.imgDeviceList.Images.SetKeyName(2, "")
        '
        'ctmDeviceList
        '
        Me.ctmDeviceList.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctmOpenDevice})
        '
        'ctmOpenDevice
        '
        Me.ctmOpenDevice.Index = 0
        Me.ctmOpenDevice.Text = "ctmOpenDevice"
        '
        'lklHelp_Acs
        '
        Me.lklHelp_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lklHelp_Acs.Location = New System.Drawing.Point(8, 8)
        Me.lklHelp_Acs.Name = "lklHelp_Acs"
        Me.lklHelp_Acs.Size = New System.Drawing.Size(68, 16)
        Me.lklHelp_Acs.TabIndex = 3
        Me.lklHelp_Acs.TabStop = True
        Me.lklHelp_Acs.Text = "ヘルプ"
        Me.lklHelp_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tmrDeviceList
        '
        '
        'btnOpenDevice_AcsD
        '
        Me.btnOpenDevice_AcsD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenDevice_AcsD.Enabled = False
        Me.btnOpenDevice_AcsD.Image = CType(resources.GetObject("btnOpenDevice_AcsD.Image"), System.Drawing.Image)
        Me.btnOpenDevice_AcsD.Location = New System.Drawing.Point(8, 28)
        Me.btnOpenDevice_AcsD.Name = "btnOpenDevice_AcsD"
        Me.HelpProvider1.SetShowHelp(Me.btnOpenDevice_AcsD, False)
        Me.btnOpenDevice_AcsD.Size = New System.Drawing.Size(192, 81)
        Me.btnOpenDevice_AcsD.TabIndex = 0
        Me.btnOpenDevice_AcsD.Text = "&Open Device..."
        Me.btnOpenDevice_AcsD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lvwDeviceList_No
        '
        Me.lvwDeviceList_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwDeviceList_No.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col0, Me.col1, Me.col2, Me.col3})
        Me.lvwDeviceList_No.ContextMenu = Me.ctmDeviceList
        Me.lvwDeviceList_No.FullRowSelect = True
        Me.lvwDeviceList_No.GridLines = True
        Me.lvwDeviceList_No.HideSelection = False
        Me.lvwDeviceList_No.Location = New System.Drawing.Point(5, 27)
        Me.lvwDeviceList_No.MultiSelect = False
        Me.lvwDeviceList_No.Name = "lvwDeviceList_No"
        Me.lvwDeviceList_No.Size = New System.Drawing.Size(379, 357)
        Me.lvwDeviceList_No.SmallImageList = Me.imgDeviceList
        Me.lvwDeviceList_No.TabIndex = 1
        Me.lvwDeviceList_No.UseCompatibleStateImageBehavior = False
        Me.lvwDeviceList_No.View = System.Windows.Forms.View.Details
        '
        'col0
        '
        Me.col0.Text = "colAddress"
        Me.col0.Width = 117
        '
        'col1
        '
        Me.col1.Text = "colModelName"
        Me.col1.Width = 110
        '
        'col2
        '
        Me.col2.Text = "登録名"
        Me.col2.Width = 119
        '
        'col3
        '
        Me.col3.Text = "colNickName"
        Me.col3.Width = 141
        '
        'pnlRight_No
        '
        Me.pnlRight_No.Controls.Add(Me.btnOpenDevice_AcsD)
        Me.pnlRight_No.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight_No.Location = New System.Drawing.Point(384, 0)
        Me.pnlRight_No.Name = "pnlRight_No"
        Me.pnlRight_No.Size = New System.Drawing.Size(208, 413)
        Me.pnlRight_No.TabIndex = 2
        '
        'lblDeviceList_Acs
        '
        Me.lblDeviceList_Acs.Location = New System.Drawing.Point(6, 8)
        Me.lblDeviceList_Acs.Name = "lblDeviceList_Acs"
        Me.lblDeviceList_Acs.Size = New System.Drawing.Size(274, 16)
        Me.lblDeviceList_Acs.TabIndex = 0
        Me.lblDeviceList_Acs.Text = "Label1"
        Me.lblDeviceList_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Help\MFPSetupRF.chm"
        '
        'pnlBottom_No
        '
        Me.pnlBottom_No.Controls.Add(Me.lklHelp_Acs)
        Me.pnlBottom_No.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom_No.Location = New System.Drawing.Point(0, 385)
        Me.pnlBottom_No.Name = "pnlBottom_No"
        Me.pnlBottom_No.Size = New System.Drawing.Size(384, 28)
        Me.pnlBottom_No.TabIndex = 4
        '
        'DeviceSelectView
        '
        Me.AcceptButton = Me.btnOpenDevice_AcsD
        Me.ClientSize = New System.Drawing.Size(592, 413)
        Me.Controls.Add(Me.pnlBottom_No)
        Me.Controls.Add(Me.lblDeviceList_Acs)
        Me.Controls.Add(Me.pnlRight_No)
        Me.Controls.Add(Me.lvwDeviceList_No)
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_sousaTejyun.html#shoki")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuDeviceList
        Me.Name = "DeviceSelectView"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Device List"
        Me.pnlRight_No.ResumeLayout(False)
        Me.pnlBottom_No.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
