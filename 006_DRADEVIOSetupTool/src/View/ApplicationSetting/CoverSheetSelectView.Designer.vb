Namespace View.ApplicationSetting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CoverSheetSelectView
	Inherits BaseForm

	'フォームがコンポーネントの一覧をクリーンアップするために dipose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer

	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。  
	'コード エディターを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CoverSheetSelectView))
		Me.lblCoverSheetList_Acs = New System.Windows.Forms.Label()
		Me.lvwCoverSheetList_No = New System.Windows.Forms.ListView()
		Me.col0 = New System.Windows.Forms.ColumnHeader()
		Me.col1 = New System.Windows.Forms.ColumnHeader()
		Me.imgCoverSheet = New System.Windows.Forms.ImageList(Me.components)
		Me.lklHelp_Acs = New System.Windows.Forms.LinkLabel()
		Me.btnOk_Acs = New System.Windows.Forms.Button()
		Me.btnCancel_Acs = New System.Windows.Forms.Button()
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
		Me.SuspendLayout()
		'
		'lblCoverSheetList_Acs
		'
		Me.lblCoverSheetList_Acs.Location = New System.Drawing.Point(6, 8)
		Me.lblCoverSheetList_Acs.Name = "lblCoverSheetList_Acs"
		Me.lblCoverSheetList_Acs.Size = New System.Drawing.Size(274, 16)
		Me.lblCoverSheetList_Acs.TabIndex = 0
		Me.lblCoverSheetList_Acs.Text = "カバーシートリスト"
		Me.lblCoverSheetList_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lvwCoverSheetList_No
		'
		Me.lvwCoverSheetList_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvwCoverSheetList_No.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col0, Me.col1})
		Me.lvwCoverSheetList_No.FullRowSelect = True
		Me.lvwCoverSheetList_No.GridLines = True
		Me.lvwCoverSheetList_No.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
		Me.lvwCoverSheetList_No.HideSelection = False
		Me.lvwCoverSheetList_No.Location = New System.Drawing.Point(5, 27)
		Me.lvwCoverSheetList_No.MultiSelect = False
		Me.lvwCoverSheetList_No.Name = "lvwCoverSheetList_No"
		Me.lvwCoverSheetList_No.Size = New System.Drawing.Size(583, 345)
		Me.lvwCoverSheetList_No.SmallImageList = Me.imgCoverSheet
		Me.lvwCoverSheetList_No.TabIndex = 1
		Me.lvwCoverSheetList_No.UseCompatibleStateImageBehavior = False
		Me.lvwCoverSheetList_No.View = System.Windows.Forms.View.Details
		'
		'col0
		'
		Me.col0.Text = "ナンバー"
		Me.col0.Width = 79
		'
		'col1
		'
		Me.col1.Text = "ファイル名"
		Me.col1.Width = 483
		'
		'imgCoverSheet
		'
		Me.imgCoverSheet.ImageStream = CType(resources.GetObject("imgCoverSheet.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imgCoverSheet.TransparentColor = System.Drawing.Color.Transparent
		Me.imgCoverSheet.Images.SetKeyName(0, "")
		'
		'lklHelp_Acs
		'
		Me.lklHelp_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lklHelp_Acs.Location = New System.Drawing.Point(12, 392)
		Me.lklHelp_Acs.Name = "lklHelp_Acs"
		Me.lklHelp_Acs.Size = New System.Drawing.Size(100, 16)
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
		'btnCancel_Acs
		'
		Me.btnCancel_Acs.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel_Acs.Location = New System.Drawing.Point(480, 386)
		Me.btnCancel_Acs.Name = "btnCancel_Acs"
		Me.btnCancel_Acs.Size = New System.Drawing.Size(108, 23)
		Me.btnCancel_Acs.TabIndex = 3
		Me.btnCancel_Acs.Text = "キャンセル"
		'
		'HelpProvider1
		'
		Me.HelpProvider1.HelpNamespace = "Help\MFPSetupRF.chm"
		'
		'CoverSheetSelectView
		'
		Me.AcceptButton = Me.btnOk_Acs
		Me.CancelButton = Me.btnCancel_Acs
		Me.ClientSize = New System.Drawing.Size(594, 415)
		Me.Controls.Add(Me.btnCancel_Acs)
		Me.Controls.Add(Me.btnOk_Acs)
		Me.Controls.Add(Me.lklHelp_Acs)
		Me.Controls.Add(Me.lvwCoverSheetList_No)
		Me.Controls.Add(Me.lblCoverSheetList_Acs)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_ExtensionsSetting.html#cover")
		Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "CoverSheetSelectView"
		Me.HelpProvider1.SetShowHelp(Me, True)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents col0 As System.Windows.Forms.ColumnHeader
	Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents lklHelp_Acs As System.Windows.Forms.LinkLabel
	Friend WithEvents btnOk_Acs As System.Windows.Forms.Button
	Friend WithEvents btnCancel_Acs As System.Windows.Forms.Button
	Friend WithEvents lblCoverSheetList_Acs As System.Windows.Forms.Label
	Friend WithEvents lvwCoverSheetList_No As System.Windows.Forms.ListView
	Friend WithEvents imgCoverSheet As System.Windows.Forms.ImageList
	Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
End Namespace
