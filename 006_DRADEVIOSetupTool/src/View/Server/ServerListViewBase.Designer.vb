Namespace View.Server
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServerListViewBase
    Inherits DRADEVIO.SetupTool.View.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    Friend WithEvents col0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
    Protected WithEvents lblServerList_Acs As System.Windows.Forms.Label
    Protected WithEvents lvwServerList_No As System.Windows.Forms.ListView
    Protected WithEvents lklHelp_Acs As System.Windows.Forms.LinkLabel
    Protected WithEvents btnClose_Acs As System.Windows.Forms.Button
    Friend WithEvents imgBase As System.Windows.Forms.ImageList
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider


    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ServerListViewBase))
        Me.lblServerList_Acs = New System.Windows.Forms.Label
        Me.lvwServerList_No = New System.Windows.Forms.ListView
        Me.col0 = New System.Windows.Forms.ColumnHeader
        Me.col1 = New System.Windows.Forms.ColumnHeader
        Me.imgBase = New System.Windows.Forms.ImageList(Me.components)
        Me.lklHelp_Acs = New System.Windows.Forms.LinkLabel
        Me.btnClose_Acs = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'lblServerList_Acs
        '
        Me.lblServerList_Acs.Location = New System.Drawing.Point(6, 8)
        Me.lblServerList_Acs.Name = "lblServerList_Acs"
        Me.lblServerList_Acs.Size = New System.Drawing.Size(274, 16)
        Me.lblServerList_Acs.TabIndex = 0
        Me.lblServerList_Acs.Text = "サーバリスト"
        Me.lblServerList_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvwServerList_No
        '
        Me.lvwServerList_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwServerList_No.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col0, Me.col1})
        Me.lvwServerList_No.FullRowSelect = True
        Me.lvwServerList_No.GridLines = True
        Me.lvwServerList_No.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwServerList_No.HideSelection = False
        Me.lvwServerList_No.Location = New System.Drawing.Point(5, 27)
        Me.lvwServerList_No.Name = "lvwServerList_No"
        Me.lvwServerList_No.Size = New System.Drawing.Size(419, 345)
        Me.lvwServerList_No.SmallImageList = Me.imgBase
        Me.lvwServerList_No.TabIndex = 1
        Me.lvwServerList_No.UseCompatibleStateImageBehavior = False
        Me.lvwServerList_No.View = System.Windows.Forms.View.Details
        '
        'col0
        '
        Me.col0.Text = "番号"
        Me.col0.Width = 63
        '
        'col1
        '
        Me.col1.Text = "サーバ名"
        Me.col1.Width = 358
        '
        'imgBase
        '
        Me.imgBase.ImageStream = CType(resources.GetObject("imgBase.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgBase.TransparentColor = System.Drawing.Color.Transparent
        Me.imgBase.Images.SetKeyName(0, "")
        '
        'lklHelp_Acs
        '
        Me.lklHelp_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lklHelp_Acs.Location = New System.Drawing.Point(12, 392)
        Me.lklHelp_Acs.Name = "lklHelp_Acs"
        Me.lklHelp_Acs.Size = New System.Drawing.Size(72, 16)
        Me.lklHelp_Acs.TabIndex = 3
        Me.lklHelp_Acs.TabStop = True
        Me.lklHelp_Acs.Text = "Help"
        Me.lklHelp_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClose_Acs
        '
        Me.btnClose_Acs.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose_Acs.Location = New System.Drawing.Point(480, 386)
        Me.btnClose_Acs.Name = "btnClose_Acs"
        Me.btnClose_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnClose_Acs.TabIndex = 2
        Me.btnClose_Acs.Text = "閉じる"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Help\MFPSetupRF.chm"
        '
        'ServerListViewBase
        '
        Me.ClientSize = New System.Drawing.Size(594, 415)
        Me.Controls.Add(Me.btnClose_Acs)
        Me.Controls.Add(Me.lklHelp_Acs)
        Me.Controls.Add(Me.lvwServerList_No)
        Me.Controls.Add(Me.lblServerList_Acs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_RegRFServer.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ServerListViewBase"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
