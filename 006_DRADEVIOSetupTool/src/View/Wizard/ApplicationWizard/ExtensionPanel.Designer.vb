Namespace View.Wizard.ApplicationWizard
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExtensionPanel
    Inherits DRADEVIO.SetupTool.View.Wizard.ApplicationWizard.AppWizardPanelBase

    'UserControl はコンポーネント一覧に後処理を実行するために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Visual Basic Windowsフォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlFill_No As System.Windows.Forms.Panel
    Friend WithEvents lvwItems_No As System.Windows.Forms.ListView
    Friend WithEvents imgExtension As System.Windows.Forms.ImageList
    Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col2 As System.Windows.Forms.ColumnHeader

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExtensionPanel))
        Me.pnlFill_No = New System.Windows.Forms.Panel
        Me.lvwItems_No = New System.Windows.Forms.ListView
        Me.col0 = New System.Windows.Forms.ColumnHeader
        Me.col1 = New System.Windows.Forms.ColumnHeader
        Me.col2 = New System.Windows.Forms.ColumnHeader
        Me.col3 = New System.Windows.Forms.ColumnHeader
        Me.imgExtension = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlFill_No.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFill_No
        '
        Me.pnlFill_No.Controls.Add(Me.lvwItems_No)
        Me.pnlFill_No.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFill_No.Location = New System.Drawing.Point(0, 0)
        Me.pnlFill_No.Name = "pnlFill_No"
        Me.pnlFill_No.Size = New System.Drawing.Size(594, 312)
        Me.pnlFill_No.TabIndex = 0
        '
        'lvwItems_No
        '
        Me.lvwItems_No.CheckBoxes = True
        Me.lvwItems_No.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col0, Me.col1, Me.col2, Me.col3})
        Me.lvwItems_No.FullRowSelect = True
        Me.lvwItems_No.GridLines = True
        Me.lvwItems_No.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwItems_No.HideSelection = False
        Me.lvwItems_No.Location = New System.Drawing.Point(20, 12)
        Me.lvwItems_No.MultiSelect = False
        Me.lvwItems_No.Name = "lvwItems_No"
        Me.lvwItems_No.Size = New System.Drawing.Size(552, 280)
        Me.lvwItems_No.SmallImageList = Me.imgExtension
        Me.lvwItems_No.TabIndex = 0
        Me.lvwItems_No.UseCompatibleStateImageBehavior = False
        Me.lvwItems_No.View = System.Windows.Forms.View.Details
        '
        'col0
        '
        Me.col0.Text = "使用"
        '
        'col1
        '
        Me.col1.Text = "アイテム名"
        Me.col1.Width = 156
        '
        'col2
        '
        Me.col2.Text = "ボタン名"
        Me.col2.Width = 150
        '
        'col3
        '
        Me.col3.Text = "設定値"
        Me.col3.Width = 142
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
        'ExtensionPanel
        '
        Me.Controls.Add(Me.pnlFill_No)
        Me.Name = "ExtensionPanel"
        Me.Size = New System.Drawing.Size(594, 312)
        Me.pnlFill_No.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
