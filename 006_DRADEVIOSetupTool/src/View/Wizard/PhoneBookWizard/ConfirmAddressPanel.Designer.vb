Namespace View.Wizard.PhoneBookWizard

Partial Class ConfirmAddressPanel
    Inherits PhonebookPanelBase

#Region " Windows フォーム デザイナで生成されたコード "
    Private components As System.ComponentModel.IContainer
    Friend WithEvents pnlFill_No As System.Windows.Forms.Panel
    Friend WithEvents lblExplanation As System.Windows.Forms.Label
    Friend WithEvents lblCount_No As System.Windows.Forms.Label
    Friend WithEvents lvwAddress_No As System.Windows.Forms.ListView
    Friend WithEvents btnDelete_Acs As System.Windows.Forms.Button
    Friend WithEvents imgAddress As System.Windows.Forms.ImageList
    Friend WithEvents col0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col3 As System.Windows.Forms.ColumnHeader

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfirmAddressPanel))
        Me.pnlFill_No = New System.Windows.Forms.Panel
        Me.btnDelete_Acs = New System.Windows.Forms.Button
        Me.imgAddress = New System.Windows.Forms.ImageList(Me.components)
        Me.lvwAddress_No = New System.Windows.Forms.ListView
        Me.col0 = New System.Windows.Forms.ColumnHeader
        Me.col1 = New System.Windows.Forms.ColumnHeader
        Me.col2 = New System.Windows.Forms.ColumnHeader
        Me.col3 = New System.Windows.Forms.ColumnHeader
        Me.lblCount_No = New System.Windows.Forms.Label
        Me.lblExplanation = New System.Windows.Forms.Label
        Me.pnlFill_No.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFill_No
        '
        Me.pnlFill_No.Controls.Add(Me.btnDelete_Acs)
        Me.pnlFill_No.Controls.Add(Me.lvwAddress_No)
        Me.pnlFill_No.Controls.Add(Me.lblCount_No)
        Me.pnlFill_No.Controls.Add(Me.lblExplanation)
        Me.pnlFill_No.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFill_No.Location = New System.Drawing.Point(0, 0)
        Me.pnlFill_No.Name = "pnlFill_No"
        Me.pnlFill_No.Size = New System.Drawing.Size(594, 312)
        Me.pnlFill_No.TabIndex = 0
        '
        'btnDelete_Acs
        '
        Me.btnDelete_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete_Acs.ImageIndex = 1
        Me.btnDelete_Acs.ImageList = Me.imgAddress
        Me.btnDelete_Acs.Location = New System.Drawing.Point(444, 26)
        Me.btnDelete_Acs.Name = "btnDelete_Acs"
        Me.btnDelete_Acs.Size = New System.Drawing.Size(144, 29)
        Me.btnDelete_Acs.TabIndex = 3
        Me.btnDelete_Acs.Text = "削除"
        '
        'imgAddress
        '
        Me.imgAddress.ImageStream = CType(resources.GetObject("imgAddress.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgAddress.TransparentColor = System.Drawing.Color.Transparent
        Me.imgAddress.Images.SetKeyName(0, "")
        Me.imgAddress.Images.SetKeyName(1, "")
        '
        'lvwAddress_No
        '
        Me.lvwAddress_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwAddress_No.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col0, Me.col1, Me.col2, Me.col3})
        Me.lvwAddress_No.FullRowSelect = True
        Me.lvwAddress_No.GridLines = True
        Me.lvwAddress_No.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwAddress_No.HideSelection = False
        Me.lvwAddress_No.Location = New System.Drawing.Point(8, 24)
        Me.lvwAddress_No.Name = "lvwAddress_No"
        Me.lvwAddress_No.Size = New System.Drawing.Size(428, 268)
        Me.lvwAddress_No.SmallImageList = Me.imgAddress
        Me.lvwAddress_No.TabIndex = 2
        Me.lvwAddress_No.UseCompatibleStateImageBehavior = False
        Me.lvwAddress_No.View = System.Windows.Forms.View.Details
        '
        'col0
        '
        Me.col0.Text = "アイディ"
        Me.col0.Width = 101
        '
        'col1
        '
        Me.col1.Text = "タイプ"
        Me.col1.Width = 90
        '
        'col2
        '
        Me.col2.Text = "アドレス"
        Me.col2.Width = 107
        '
        'col3
        '
        Me.col3.Text = "名前"
        Me.col3.Width = 120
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
        'ConfirmAddressPanel
        '
        Me.Controls.Add(Me.pnlFill_No)
        Me.Name = "ConfirmAddressPanel"
        Me.Size = New System.Drawing.Size(594, 312)
        Me.pnlFill_No.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class

End Namespace
