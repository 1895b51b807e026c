Namespace View.Wizard.PhoneBookWizard
    Partial Class SelectAddressPanel
        Inherits PhonebookPanelBase

        'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        Friend WithEvents pnlBase_No As System.Windows.Forms.Panel
        Friend WithEvents trvServerList_No As System.Windows.Forms.TreeView
        Friend WithEvents pnlFill_No As System.Windows.Forms.Panel
        Friend WithEvents lvwAddressList_No As System.Windows.Forms.ListView
        Friend WithEvents splPhoneBook_No As System.Windows.Forms.Splitter
        Friend WithEvents imgPhone As System.Windows.Forms.ImageList
        Friend WithEvents col0 As System.Windows.Forms.ColumnHeader
        Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
        Friend WithEvents col2 As System.Windows.Forms.ColumnHeader
        Friend WithEvents col3 As System.Windows.Forms.ColumnHeader
        Friend WithEvents col4 As System.Windows.Forms.ColumnHeader

        'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更できます。  
        'コード エディタを使って変更しないでください。
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectAddressPanel))
            Me.pnlBase_No = New System.Windows.Forms.Panel
            Me.pnlFill_No = New System.Windows.Forms.Panel
            Me.lvwAddressList_No = New System.Windows.Forms.ListView
            Me.col0 = New System.Windows.Forms.ColumnHeader
            Me.col1 = New System.Windows.Forms.ColumnHeader
            Me.col2 = New System.Windows.Forms.ColumnHeader
            Me.col3 = New System.Windows.Forms.ColumnHeader
            Me.col4 = New System.Windows.Forms.ColumnHeader
            Me.imgPhone = New System.Windows.Forms.ImageList(Me.components)
            Me.splPhoneBook_No = New System.Windows.Forms.Splitter
            Me.trvServerList_No = New System.Windows.Forms.TreeView
            Me.pnlBase_No.SuspendLayout()
            Me.pnlFill_No.SuspendLayout()
            Me.SuspendLayout()
            '
            'pnlBase_No
            '
            Me.pnlBase_No.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.pnlBase_No.Controls.Add(Me.pnlFill_No)
            Me.pnlBase_No.Controls.Add(Me.splPhoneBook_No)
            Me.pnlBase_No.Controls.Add(Me.trvServerList_No)
            Me.pnlBase_No.Location = New System.Drawing.Point(12, 8)
            Me.pnlBase_No.Name = "pnlBase_No"
            Me.pnlBase_No.Size = New System.Drawing.Size(568, 288)
            Me.pnlBase_No.TabIndex = 0
            '
            'pnlFill_No
            '
            Me.pnlFill_No.Controls.Add(Me.lvwAddressList_No)
            Me.pnlFill_No.Dock = System.Windows.Forms.DockStyle.Fill
            Me.pnlFill_No.Location = New System.Drawing.Point(160, 0)
            Me.pnlFill_No.Name = "pnlFill_No"
            Me.pnlFill_No.Size = New System.Drawing.Size(408, 288)
            Me.pnlFill_No.TabIndex = 2
            '
            'lvwAddressList_No
            '
            Me.lvwAddressList_No.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col0, Me.col1, Me.col2, Me.col3, Me.col4})
            Me.lvwAddressList_No.Dock = System.Windows.Forms.DockStyle.Fill
            Me.lvwAddressList_No.FullRowSelect = True
            Me.lvwAddressList_No.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.lvwAddressList_No.HideSelection = False
            Me.lvwAddressList_No.Location = New System.Drawing.Point(0, 0)
            Me.lvwAddressList_No.Name = "lvwAddressList_No"
            Me.lvwAddressList_No.Size = New System.Drawing.Size(408, 288)
            Me.lvwAddressList_No.SmallImageList = Me.imgPhone
            Me.lvwAddressList_No.TabIndex = 0
            Me.lvwAddressList_No.UseCompatibleStateImageBehavior = False
            Me.lvwAddressList_No.View = System.Windows.Forms.View.Details
            '
            'col0
            '
            Me.col0.Text = "チェック"
            '
            'col1
            '
            Me.col1.Text = "アイディ"
            Me.col1.Width = 106
            '
            'col2
            '
            Me.col2.Text = "タイプ"
            Me.col2.Width = 82
            '
            'col3
            '
            Me.col3.Text = "アドレス"
            Me.col3.Width = 87
            '
            'col4
            '
            Me.col4.Text = "名前"
            Me.col4.Width = 65
            '
            'imgPhone
            '
            Me.imgPhone.ImageStream = CType(resources.GetObject("imgPhone.ImageStream"), System.Windows.Forms.ImageListStreamer)
            Me.imgPhone.TransparentColor = System.Drawing.Color.Transparent
            Me.imgPhone.Images.SetKeyName(0, "")
            Me.imgPhone.Images.SetKeyName(1, "")
            Me.imgPhone.Images.SetKeyName(2, "")
            Me.imgPhone.Images.SetKeyName(3, "")
            Me.imgPhone.Images.SetKeyName(4, "")
            '
            'splPhoneBook_No
            '
            Me.splPhoneBook_No.Location = New System.Drawing.Point(156, 0)
            Me.splPhoneBook_No.Name = "splPhoneBook_No"
            Me.splPhoneBook_No.Size = New System.Drawing.Size(4, 288)
            Me.splPhoneBook_No.TabIndex = 1
            Me.splPhoneBook_No.TabStop = False
            '
            'trvServerList_No
            '
            Me.trvServerList_No.Dock = System.Windows.Forms.DockStyle.Left
            Me.trvServerList_No.HideSelection = False
            Me.trvServerList_No.ImageIndex = 0
            Me.trvServerList_No.ImageList = Me.imgPhone
            Me.trvServerList_No.Location = New System.Drawing.Point(0, 0)
            Me.trvServerList_No.Name = "trvServerList_No"
            Me.trvServerList_No.SelectedImageIndex = 0
            Me.trvServerList_No.Size = New System.Drawing.Size(156, 288)
            Me.trvServerList_No.TabIndex = 0
            '
            'SelectAddressPanel
            '
            Me.Controls.Add(Me.pnlBase_No)
            Me.Name = "SelectAddressPanel"
            Me.Size = New System.Drawing.Size(594, 312)
            Me.pnlBase_No.ResumeLayout(False)
            Me.pnlFill_No.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
