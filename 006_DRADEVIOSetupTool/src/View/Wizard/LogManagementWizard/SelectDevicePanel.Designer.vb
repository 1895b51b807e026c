Namespace View.Wizard.LogManagementWizard
Partial Class SelectDevicePanel
    Inherits DRADEVIO.SetupTool.View.Wizard.LogManagementWizard.LogManagementPanelBase


    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナに必要なものです。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlBase_No As System.Windows.Forms.Panel

    Friend WithEvents trvLogManagement_No As System.Windows.Forms.TreeView
    Friend WithEvents splLogManagement_No As System.Windows.Forms.Splitter
    Friend WithEvents pnlFill_No As System.Windows.Forms.Panel
    Friend WithEvents imgLog As System.Windows.Forms.ImageList
    Friend WithEvents col0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwDevice_No As System.Windows.Forms.ListView
    Friend WithEvents col4 As System.Windows.Forms.ColumnHeader

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要なものです。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectDevicePanel))
        Me.pnlBase_No = New System.Windows.Forms.Panel
        Me.pnlFill_No = New System.Windows.Forms.Panel
        Me.lvwDevice_No = New System.Windows.Forms.ListView
        Me.col0 = New System.Windows.Forms.ColumnHeader
        Me.col1 = New System.Windows.Forms.ColumnHeader
        Me.col2 = New System.Windows.Forms.ColumnHeader
        Me.col3 = New System.Windows.Forms.ColumnHeader
        Me.col4 = New System.Windows.Forms.ColumnHeader
        Me.imgLog = New System.Windows.Forms.ImageList(Me.components)
        Me.splLogManagement_No = New System.Windows.Forms.Splitter
        Me.trvLogManagement_No = New System.Windows.Forms.TreeView
        Me.pnlBase_No.SuspendLayout()
        Me.pnlFill_No.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase_No
        '
        Me.pnlBase_No.Controls.Add(Me.pnlFill_No)
        Me.pnlBase_No.Controls.Add(Me.splLogManagement_No)
        Me.pnlBase_No.Controls.Add(Me.trvLogManagement_No)
        Me.pnlBase_No.Location = New System.Drawing.Point(12, 8)
        Me.pnlBase_No.Name = "pnlBase_No"
        Me.pnlBase_No.Size = New System.Drawing.Size(568, 288)
        Me.pnlBase_No.TabIndex = 0
        '
        'pnlFill_No
        '
        Me.pnlFill_No.Controls.Add(Me.lvwDevice_No)
        Me.pnlFill_No.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFill_No.Location = New System.Drawing.Point(160, 0)
        Me.pnlFill_No.Name = "pnlFill_No"
        Me.pnlFill_No.Size = New System.Drawing.Size(408, 288)
        Me.pnlFill_No.TabIndex = 2
        '
        'lvwDevice_No
        '
        Me.lvwDevice_No.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col0, Me.col1, Me.col2, Me.col3, Me.col4})
        Me.lvwDevice_No.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwDevice_No.FullRowSelect = True
        Me.lvwDevice_No.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwDevice_No.HideSelection = False
        Me.lvwDevice_No.Location = New System.Drawing.Point(0, 0)
        Me.lvwDevice_No.MultiSelect = False
        Me.lvwDevice_No.Name = "lvwDevice_No"
        Me.lvwDevice_No.Size = New System.Drawing.Size(408, 288)
        Me.lvwDevice_No.SmallImageList = Me.imgLog
        Me.lvwDevice_No.TabIndex = 0
        Me.lvwDevice_No.UseCompatibleStateImageBehavior = False
        Me.lvwDevice_No.View = System.Windows.Forms.View.Details
        '
        'col0
        '
        Me.col0.Text = "チェック"
        Me.col0.Width = 68
        '
        'col1
        '
        Me.col1.Text = "登録名"
        Me.col1.Width = 104
        '
        'col2
        '
        Me.col2.Text = "ニックネーム"
        Me.col2.Width = 93
        '
        'col3
        '
        Me.col3.Text = "アドレス"
        Me.col3.Width = 105
        '
        'col4
        '
        Me.col4.Text = "モデル名"
        '
        'imgLog
        '
        Me.imgLog.ImageStream = CType(resources.GetObject("imgLog.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLog.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLog.Images.SetKeyName(0, "")
        Me.imgLog.Images.SetKeyName(1, "")
        Me.imgLog.Images.SetKeyName(2, "")
        '
        'splLogManagement_No
        '
        Me.splLogManagement_No.Location = New System.Drawing.Point(156, 0)
        Me.splLogManagement_No.Name = "splLogManagement_No"
        Me.splLogManagement_No.Size = New System.Drawing.Size(4, 288)
        Me.splLogManagement_No.TabIndex = 1
        Me.splLogManagement_No.TabStop = False
        '
        'trvLogManagement_No
        '
        Me.trvLogManagement_No.Dock = System.Windows.Forms.DockStyle.Left
        Me.trvLogManagement_No.ImageIndex = 0
        Me.trvLogManagement_No.ImageList = Me.imgLog
        Me.trvLogManagement_No.Location = New System.Drawing.Point(0, 0)
        Me.trvLogManagement_No.Name = "trvLogManagement_No"
        Me.trvLogManagement_No.SelectedImageIndex = 0
        Me.trvLogManagement_No.Size = New System.Drawing.Size(156, 288)
        Me.trvLogManagement_No.TabIndex = 0
        '
        'SelectDevicePanel
        '
        Me.Controls.Add(Me.pnlBase_No)
        Me.Name = "SelectDevicePanel"
        Me.Size = New System.Drawing.Size(594, 312)
        Me.pnlBase_No.ResumeLayout(False)
        Me.pnlFill_No.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
