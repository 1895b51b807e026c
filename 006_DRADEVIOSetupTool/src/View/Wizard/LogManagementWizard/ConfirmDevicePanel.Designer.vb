Namespace View.Wizard.LogManagementWizard
Partial Class ConfirmDevicePanel
    Inherits LogManagementPanelBase

    'メモ: 以降のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使って変更してください。
    'コード エディタを使って変更しないでください。
    Private components As System.ComponentModel.IContainer


    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlFill_No As System.Windows.Forms.Panel
    Friend WithEvents lblExplanation As System.Windows.Forms.Label
    Friend WithEvents lblCount_No As System.Windows.Forms.Label
    Friend WithEvents lvwDevice_No As System.Windows.Forms.ListView
    Friend WithEvents btnDelete_Acs As System.Windows.Forms.Button
    Friend WithEvents imgLog As System.Windows.Forms.ImageList
    Friend WithEvents col0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col4 As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfirmDevicePanel))
        Me.pnlFill_No = New System.Windows.Forms.Panel()
        Me.lvwDevice_No = New System.Windows.Forms.ListView()
        Me.col0 = New System.Windows.Forms.ColumnHeader()
        Me.col1 = New System.Windows.Forms.ColumnHeader()
        Me.col2 = New System.Windows.Forms.ColumnHeader()
        Me.col3 = New System.Windows.Forms.ColumnHeader()
        Me.col4 = New System.Windows.Forms.ColumnHeader()
        Me.imgLog = New System.Windows.Forms.ImageList(Me.components)
        Me.btnDelete_Acs = New System.Windows.Forms.Button()
        Me.lblCount_No = New System.Windows.Forms.Label()
        Me.lblExplanation = New System.Windows.Forms.Label()
        Me.pnlFill_No.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFill_No
        '
        Me.pnlFill_No.Controls.Add(Me.lvwDevice_No)
        Me.pnlFill_No.Controls.Add(Me.btnDelete_Acs)
        Me.pnlFill_No.Controls.Add(Me.lblCount_No)
        Me.pnlFill_No.Controls.Add(Me.lblExplanation)
        Me.pnlFill_No.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFill_No.Location = New System.Drawing.Point(0, 0)
        Me.pnlFill_No.Name = "pnlFill_No"
        Me.pnlFill_No.Size = New System.Drawing.Size(594, 312)
        Me.pnlFill_No.TabIndex = 0
        '
        'lvwDevice_No
        '
        Me.lvwDevice_No.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col0, Me.col1, Me.col2, Me.col3, Me.col4})
        Me.lvwDevice_No.FullRowSelect = True
        Me.lvwDevice_No.GridLines = True
        Me.lvwDevice_No.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwDevice_No.HideSelection = False
        Me.lvwDevice_No.Location = New System.Drawing.Point(8, 24)
        Me.lvwDevice_No.Name = "lvwDevice_No"
        Me.lvwDevice_No.Size = New System.Drawing.Size(428, 268)
        Me.lvwDevice_No.SmallImageList = Me.imgLog
        Me.lvwDevice_No.TabIndex = 2
        Me.lvwDevice_No.UseCompatibleStateImageBehavior = False
        Me.lvwDevice_No.View = System.Windows.Forms.View.Details
        '
        'col0
        '
        Me.col0.Text = "登録名"
        Me.col0.Width = 129
        '
        'col1
        '
        Me.col1.Text = "ニックネーム"
        Me.col1.Width = 97
        '
        'col2
        '
        Me.col2.Text = "アドレス"
        Me.col2.Width = 102
        '
        'col3
        '
        Me.col3.Text = "モデル名"
        Me.col3.Width = 97
        '
        'col4
        '
        Me.col4.Text = "サーバ"
        '
        'imgLog
        '
        Me.imgLog.ImageStream = CType(resources.GetObject("imgLog.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLog.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLog.Images.SetKeyName(0, "")
        Me.imgLog.Images.SetKeyName(1, "")
        '
        'btnDelete_Acs
        '
        Me.btnDelete_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete_Acs.ImageIndex = 1
        Me.btnDelete_Acs.ImageList = Me.imgLog
        Me.btnDelete_Acs.Location = New System.Drawing.Point(444, 26)
        Me.btnDelete_Acs.Name = "btnDelete_Acs"
        Me.btnDelete_Acs.Size = New System.Drawing.Size(144, 29)
        Me.btnDelete_Acs.TabIndex = 3
        Me.btnDelete_Acs.Text = "削除"
        '
        'lblCount_No
        '
        Me.lblCount_No.Location = New System.Drawing.Point(284, 8)
        Me.lblCount_No.Name = "lblCount_No"
        Me.lblCount_No.Size = New System.Drawing.Size(48, 16)
        Me.lblCount_No.TabIndex = 1
        Me.lblCount_No.Text = "Label2"
        Me.lblCount_No.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExplanation
        '
        Me.lblExplanation.Location = New System.Drawing.Point(12, 8)
        Me.lblExplanation.Name = "lblExplanation"
        Me.lblExplanation.Size = New System.Drawing.Size(268, 16)
        Me.lblExplanation.TabIndex = 0
        Me.lblExplanation.Text = "Label1"
        Me.lblExplanation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ConfirmDevicePanel
        '
        Me.Controls.Add(Me.pnlFill_No)
        Me.Name = "ConfirmDevicePanel"
        Me.Size = New System.Drawing.Size(594, 312)
        Me.pnlFill_No.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
