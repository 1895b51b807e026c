Namespace View.ApplicationSetting.ScanSetting

    Partial Public Class ScanSettingPanel

        Private components As System.ComponentModel.IContainer
        Friend WithEvents imgScanSetting As System.Windows.Forms.ImageList
        Friend WithEvents ttpScan As System.Windows.Forms.ToolTip
        Friend WithEvents pnlItemList_No As System.Windows.Forms.Panel
        Friend WithEvents grpItemList As System.Windows.Forms.GroupBox
        Friend WithEvents lvwItemList_No As System.Windows.Forms.ListView
        Friend WithEvents col0 As System.Windows.Forms.ColumnHeader
        Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
        Friend WithEvents col2 As System.Windows.Forms.ColumnHeader
        Friend WithEvents pnlEditor_No As System.Windows.Forms.Panel

#Region " Dispose "

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If (components IsNot Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub
#End Region

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScanSettingPanel))
            Me.imgScanSetting = New System.Windows.Forms.ImageList(Me.components)
            Me.ttpScan = New System.Windows.Forms.ToolTip(Me.components)
            Me.pnlItemList_No = New System.Windows.Forms.Panel()
            Me.grpItemList = New System.Windows.Forms.GroupBox()
            Me.pnlEditor_No = New System.Windows.Forms.Panel()
            Me.lvwItemList_No = New System.Windows.Forms.ListView()
            Me.col0 = New System.Windows.Forms.ColumnHeader()
            Me.col1 = New System.Windows.Forms.ColumnHeader()
            Me.col2 = New System.Windows.Forms.ColumnHeader()
            Me.pnlItemList_No.SuspendLayout()
            Me.grpItemList.SuspendLayout()
            Me.SuspendLayout()
            '
            'imgScanSetting
            '
            Me.imgScanSetting.ImageStream = CType(resources.GetObject("imgScanSetting.ImageStream"), System.Windows.Forms.ImageListStreamer)
            Me.imgScanSetting.TransparentColor = System.Drawing.Color.Transparent
            Me.imgScanSetting.Images.SetKeyName(0, "")
            Me.imgScanSetting.Images.SetKeyName(1, "")
            Me.imgScanSetting.Images.SetKeyName(2, "")
            Me.imgScanSetting.Images.SetKeyName(3, "")
            Me.imgScanSetting.Images.SetKeyName(4, "")
            Me.imgScanSetting.Images.SetKeyName(5, "")
            '
            'pnlItemList_No
            '
            Me.pnlItemList_No.Controls.Add(Me.grpItemList)
            Me.pnlItemList_No.Dock = System.Windows.Forms.DockStyle.Fill
            Me.pnlItemList_No.Location = New System.Drawing.Point(0, 0)
            Me.pnlItemList_No.Name = "pnlItemList_No"
            Me.pnlItemList_No.Size = New System.Drawing.Size(456, 369)
            Me.pnlItemList_No.TabIndex = 9
            '
            'grpItemList
            '
            Me.grpItemList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.grpItemList.Controls.Add(Me.pnlEditor_No)
            Me.grpItemList.Controls.Add(Me.lvwItemList_No)
            Me.grpItemList.Location = New System.Drawing.Point(4, 16)
            Me.grpItemList.Name = "grpItemList"
            Me.grpItemList.Size = New System.Drawing.Size(448, 352)
            Me.grpItemList.TabIndex = 17
            Me.grpItemList.TabStop = False
            Me.grpItemList.Text = "読込み設定リスト"
            '
            'pnlEditor_No
            '
            Me.pnlEditor_No.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.pnlEditor_No.Location = New System.Drawing.Point(3, 245)
            Me.pnlEditor_No.Name = "pnlEditor_No"
            Me.pnlEditor_No.Size = New System.Drawing.Size(442, 104)
            Me.pnlEditor_No.TabIndex = 1
            '
            'lvwItemList_No
            '
            Me.lvwItemList_No.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.lvwItemList_No.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col0, Me.col1, Me.col2})
            Me.lvwItemList_No.FullRowSelect = True
            Me.lvwItemList_No.GridLines = True
            Me.lvwItemList_No.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.lvwItemList_No.HideSelection = False
            Me.lvwItemList_No.Location = New System.Drawing.Point(8, 16)
            Me.lvwItemList_No.Name = "lvwItemList_No"
            Me.lvwItemList_No.Size = New System.Drawing.Size(432, 228)
            Me.lvwItemList_No.SmallImageList = Me.imgScanSetting
            Me.lvwItemList_No.TabIndex = 0
            Me.lvwItemList_No.UseCompatibleStateImageBehavior = False
            Me.lvwItemList_No.View = System.Windows.Forms.View.Details
            '
            'col0
            '
            Me.col0.Text = "有効"
            Me.col0.Width = 70
            '
            'col1
            '
            Me.col1.Text = "アイテム名"
            Me.col1.Width = 143
            '
            'col2
            '
            Me.col2.Text = "選択値"
            Me.col2.Width = 190
            '
            'ScanSettingPanel
            '
            Me.Controls.Add(Me.pnlItemList_No)
            Me.Name = "ScanSettingPanel"
            Me.Size = New System.Drawing.Size(456, 369)
            Me.pnlItemList_No.ResumeLayout(False)
            Me.grpItemList.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
