Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.SetupTool.Utils
Imports DRADEVIO.SetupTool.Device

Namespace View.ApplicationSetting
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExtensionSettingPanel
    Inherits SettingPanelBase

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ttpExtension As System.Windows.Forms.ToolTip
    Friend WithEvents pnlItemList_No As System.Windows.Forms.Panel
    Friend WithEvents grpItemList As System.Windows.Forms.GroupBox
    Friend WithEvents lvwItemList_No As System.Windows.Forms.ListView
    Friend WithEvents col0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents imgExtension As System.Windows.Forms.ImageList
    Friend WithEvents col3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents timerFocus As System.Windows.Forms.Timer
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExtensionSettingPanel))
        Me.ttpExtension = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlItemList_No = New System.Windows.Forms.Panel
        Me.grpItemList = New System.Windows.Forms.GroupBox
        Me.lvwItemList_No = New System.Windows.Forms.ListView
        Me.col0 = New System.Windows.Forms.ColumnHeader
        Me.col1 = New System.Windows.Forms.ColumnHeader
        Me.col2 = New System.Windows.Forms.ColumnHeader
        Me.col3 = New System.Windows.Forms.ColumnHeader
        Me.imgExtension = New System.Windows.Forms.ImageList(Me.components)
        Me.timerFocus = New System.Windows.Forms.Timer(Me.components)
        Me.pnlItemList_No.SuspendLayout()
        Me.grpItemList.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlItemList_No
        '
        Me.pnlItemList_No.Controls.Add(Me.grpItemList)
        Me.pnlItemList_No.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlItemList_No.Location = New System.Drawing.Point(0, 0)
        Me.pnlItemList_No.Name = "pnlItemList_No"
        Me.pnlItemList_No.Size = New System.Drawing.Size(456, 369)
        Me.pnlItemList_No.TabIndex = 4
        '
        'grpItemList
        '
        Me.grpItemList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpItemList.Controls.Add(Me.lvwItemList_No)
        Me.grpItemList.Location = New System.Drawing.Point(4, 16)
        Me.grpItemList.Name = "grpItemList"
        Me.grpItemList.Size = New System.Drawing.Size(448, 352)
        Me.grpItemList.TabIndex = 7
        Me.grpItemList.TabStop = False
        Me.grpItemList.Text = "拡張リスト"
        '
        'lvwItemList_No
        '
        Me.lvwItemList_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwItemList_No.BackColor = System.Drawing.SystemColors.Control
        Me.lvwItemList_No.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col0, Me.col1, Me.col2, Me.col3})
        Me.lvwItemList_No.FullRowSelect = True
        Me.lvwItemList_No.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwItemList_No.HideSelection = False
        Me.lvwItemList_No.Location = New System.Drawing.Point(8, 16)
        Me.lvwItemList_No.MultiSelect = False
        Me.lvwItemList_No.Name = "lvwItemList_No"
        Me.lvwItemList_No.Size = New System.Drawing.Size(432, 328)
        Me.lvwItemList_No.SmallImageList = Me.imgExtension
        Me.lvwItemList_No.TabIndex = 0
        Me.lvwItemList_No.UseCompatibleStateImageBehavior = False
        Me.lvwItemList_No.View = System.Windows.Forms.View.Details
        '
        'col0
        '
        Me.col0.Text = "有効"
        Me.col0.Width = 71
        '
        'col1
        '
        Me.col1.Text = "アイテム名"
        Me.col1.Width = 118
        '
        'col2
        '
        Me.col2.Text = "ボタン名"
        Me.col2.Width = 107
        '
        'col3
        '
        Me.col3.Text = "設定値"
        Me.col3.Width = 190
        '
        'imgExtension
        '
        Me.imgExtension.ImageStream = CType(resources.GetObject("imgExtension.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgExtension.TransparentColor = System.Drawing.Color.Transparent
        Me.imgExtension.Images.SetKeyName(0, "")
        Me.imgExtension.Images.SetKeyName(1, "")
        Me.imgExtension.Images.SetKeyName(2, "")
        Me.imgExtension.Images.SetKeyName(3, "")
        Me.imgExtension.Images.SetKeyName(4, "")
        Me.imgExtension.Images.SetKeyName(5, "")
        Me.imgExtension.Images.SetKeyName(6, "")
        Me.imgExtension.Images.SetKeyName(7, "")
        Me.imgExtension.Images.SetKeyName(8, "")
        Me.imgExtension.Images.SetKeyName(9, "")
        Me.imgExtension.Images.SetKeyName(10, "")
        Me.imgExtension.Images.SetKeyName(11, "")
        Me.imgExtension.Images.SetKeyName(12, "")
        Me.imgExtension.Images.SetKeyName(13, "")
        Me.imgExtension.Images.SetKeyName(14, "")
        Me.imgExtension.Images.SetKeyName(15, "")
        Me.imgExtension.Images.SetKeyName(16, "")
        '
        'ExtensionSettingPanel
        '
        Me.Controls.Add(Me.pnlItemList_No)
        Me.Name = "ExtensionSettingPanel"
        Me.Size = New System.Drawing.Size(456, 369)
        Me.pnlItemList_No.ResumeLayout(False)
        Me.grpItemList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
