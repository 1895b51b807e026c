Namespace View.ApplicationSetting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicactionRootPanel
    Inherits SettingPanelBase

    'Control は Dispose をオーバーライドして、コンポーネントリストをクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grpAppliInfo As System.Windows.Forms.GroupBox
    Friend WithEvents imgAppliRootPanel As System.Windows.Forms.ImageList
    Friend WithEvents txtTergetServer_No As System.Windows.Forms.TextBox
    Friend WithEvents lblTergetServer_Acs As System.Windows.Forms.Label
    Friend WithEvents txtAppliName_No As System.Windows.Forms.TextBox
    Friend WithEvents lblAppliName_Acs As System.Windows.Forms.Label
    Friend WithEvents btnClrAppli_Acs As System.Windows.Forms.Button
    Friend WithEvents ttpAppliRootPanel As System.Windows.Forms.ToolTip
    Friend WithEvents btnAddApp_AcsD As System.Windows.Forms.Button
    Friend WithEvents lblMaxStr As System.Windows.Forms.Label
    Friend WithEvents timerFocus As System.Windows.Forms.Timer

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicactionRootPanel))
        Me.grpAppliInfo = New System.Windows.Forms.GroupBox()
        Me.lblMaxStr = New System.Windows.Forms.Label()
        Me.txtTergetServer_No = New System.Windows.Forms.TextBox()
        Me.lblTergetServer_Acs = New System.Windows.Forms.Label()
        Me.txtAppliName_No = New System.Windows.Forms.TextBox()
        Me.lblAppliName_Acs = New System.Windows.Forms.Label()
        Me.imgAppliRootPanel = New System.Windows.Forms.ImageList(Me.components)
        Me.btnClrAppli_Acs = New System.Windows.Forms.Button()
        Me.ttpAppliRootPanel = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnAddApp_AcsD = New System.Windows.Forms.Button()
        Me.timerFocus = New System.Windows.Forms.Timer(Me.components)
        Me.grpAppliInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpAppliInfo
        '
        Me.grpAppliInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAppliInfo.Controls.Add(Me.lblMaxStr)
        Me.grpAppliInfo.Controls.Add(Me.txtTergetServer_No)
        Me.grpAppliInfo.Controls.Add(Me.lblTergetServer_Acs)
        Me.grpAppliInfo.Controls.Add(Me.txtAppliName_No)
        Me.grpAppliInfo.Controls.Add(Me.lblAppliName_Acs)
        Me.grpAppliInfo.Location = New System.Drawing.Point(4, 16)
        Me.grpAppliInfo.Name = "grpAppliInfo"
        Me.grpAppliInfo.Size = New System.Drawing.Size(380, 88)
        Me.grpAppliInfo.TabIndex = 0
        Me.grpAppliInfo.TabStop = False
        Me.grpAppliInfo.Text = "アプリケーション情報"
        '
        'lblMaxStr
        '
        Me.lblMaxStr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMaxStr.Location = New System.Drawing.Point(256, 20)
        Me.lblMaxStr.Name = "lblMaxStr"
        Me.lblMaxStr.Size = New System.Drawing.Size(120, 16)
        Me.lblMaxStr.TabIndex = 2
        Me.lblMaxStr.Text = "(半角16文字)"
        Me.lblMaxStr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTergetServer_No
        '
        Me.txtTergetServer_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTergetServer_No.Location = New System.Drawing.Point(141, 57)
        Me.txtTergetServer_No.Name = "txtTergetServer_No"
        Me.txtTergetServer_No.ReadOnly = True
        Me.txtTergetServer_No.Size = New System.Drawing.Size(231, 19)
        Me.txtTergetServer_No.TabIndex = 4
        '
        'lblTergetServer_Acs
        '
        Me.lblTergetServer_Acs.Location = New System.Drawing.Point(12, 56)
        Me.lblTergetServer_Acs.Name = "lblTergetServer_Acs"
        Me.lblTergetServer_Acs.Size = New System.Drawing.Size(128, 28)
        Me.lblTergetServer_Acs.TabIndex = 3
        Me.lblTergetServer_Acs.Text = "通信サーバ"
        Me.lblTergetServer_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAppliName_No
        '
        Me.txtAppliName_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAppliName_No.Location = New System.Drawing.Point(141, 18)
        Me.txtAppliName_No.Name = "txtAppliName_No"
        Me.txtAppliName_No.Size = New System.Drawing.Size(111, 19)
        Me.txtAppliName_No.TabIndex = 1
        '
        'lblAppliName_Acs
        '
        Me.lblAppliName_Acs.Location = New System.Drawing.Point(12, 18)
        Me.lblAppliName_Acs.Name = "lblAppliName_Acs"
        Me.lblAppliName_Acs.Size = New System.Drawing.Size(128, 30)
        Me.lblAppliName_Acs.TabIndex = 0
        Me.lblAppliName_Acs.Text = "アプリ名"
        Me.lblAppliName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgAppliRootPanel
        '
        Me.imgAppliRootPanel.ImageStream = CType(resources.GetObject("imgAppliRootPanel.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgAppliRootPanel.TransparentColor = System.Drawing.Color.Transparent
        Me.imgAppliRootPanel.Images.SetKeyName(0, "")
        Me.imgAppliRootPanel.Images.SetKeyName(1, "")
        '
        'btnClrAppli_Acs
        '
        Me.btnClrAppli_Acs.ImageIndex = 1
        Me.btnClrAppli_Acs.ImageList = Me.imgAppliRootPanel
        Me.btnClrAppli_Acs.Location = New System.Drawing.Point(4, 109)
        Me.btnClrAppli_Acs.Name = "btnClrAppli_Acs"
        Me.btnClrAppli_Acs.Size = New System.Drawing.Size(192, 68)
        Me.btnClrAppli_Acs.TabIndex = 1
        Me.btnClrAppli_Acs.Text = "Clear Application"
        Me.btnClrAppli_Acs.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnAddApp_AcsD
        '
        Me.btnAddApp_AcsD.ImageIndex = 0
        Me.btnAddApp_AcsD.ImageList = Me.imgAppliRootPanel
        Me.btnAddApp_AcsD.Location = New System.Drawing.Point(4, 109)
        Me.btnAddApp_AcsD.Name = "btnAddApp_AcsD"
        Me.btnAddApp_AcsD.Size = New System.Drawing.Size(192, 68)
        Me.btnAddApp_AcsD.TabIndex = 1
        Me.btnAddApp_AcsD.Text = "アプリ追加"
        Me.btnAddApp_AcsD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'ApplicactionRootPanel
        '
        Me.Controls.Add(Me.btnAddApp_AcsD)
        Me.Controls.Add(Me.btnClrAppli_Acs)
        Me.Controls.Add(Me.grpAppliInfo)
        Me.Name = "ApplicactionRootPanel"
        Me.Size = New System.Drawing.Size(388, 372)
        Me.grpAppliInfo.ResumeLayout(False)
        Me.grpAppliInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
