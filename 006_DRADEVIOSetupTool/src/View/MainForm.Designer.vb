Namespace View

    Partial Public Class MainForm
        Inherits DRADEVIO.SetupTool.View.BaseForm

        'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Not (components Is Nothing) Then
                ' Component が Idle の時は、メモリを削減するためコールバック ルーチンをデタッチ
                ' しなければなりません。
                RemoveHandler System.Windows.Forms.Application.Idle, AddressOf Me.myIdle
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        Friend WithEvents mnuMdiMain As System.Windows.Forms.MainMenu
        'メモ: Windows フォーム デザイナを使って変更する場合、次の手順を使用検索します。 
        'コード エディタを使って変更しないでください。
        Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
        Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
        Friend WithEvents mnuRootHelp As System.Windows.Forms.MenuItem
        Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
        Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
        Friend WithEvents tlbMdiMain As System.Windows.Forms.ToolBar
        Friend WithEvents imgMdiMain As System.Windows.Forms.ImageList
        Friend WithEvents tbbDeviceList As System.Windows.Forms.ToolBarButton
        Friend WithEvents mnuDevice As System.Windows.Forms.MenuItem
        Friend WithEvents mnuRegistration As System.Windows.Forms.MenuItem
        Friend WithEvents tbbRegistration As System.Windows.Forms.ToolBarButton
        Friend WithEvents stbMdiMain_No As System.Windows.Forms.StatusBar
        Friend WithEvents mnuWindow As System.Windows.Forms.MenuItem
        Friend WithEvents mnuDeviceList As System.Windows.Forms.MenuItem
        Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
        Friend WithEvents mnuServer As System.Windows.Forms.MenuItem
        Friend WithEvents mnuLine3 As System.Windows.Forms.MenuItem
        Friend WithEvents mnuLog As System.Windows.Forms.MenuItem
        Friend WithEvents mnuPhoneBook As System.Windows.Forms.MenuItem
        Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

        ''' <summary>
        ''' フォームのデザイナ サポートに必要なメソッドです。
        ''' このメソッドの内容を、コード エディタを使って変更しないでください。
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainForm))
            Me.mnuMdiMain = New System.Windows.Forms.MainMenu
            Me.mnuFile = New System.Windows.Forms.MenuItem
            Me.mnuExit = New System.Windows.Forms.MenuItem
            Me.mnuDevice = New System.Windows.Forms.MenuItem
            Me.mnuRegistration = New System.Windows.Forms.MenuItem
            Me.mnuDeviceList = New System.Windows.Forms.MenuItem
            Me.mnuTool = New System.Windows.Forms.MenuItem
            Me.mnuServer = New System.Windows.Forms.MenuItem
            Me.mnuLine3 = New System.Windows.Forms.MenuItem
            Me.mnuLog = New System.Windows.Forms.MenuItem
            Me.mnuPhoneBook = New System.Windows.Forms.MenuItem
            Me.mnuWindow = New System.Windows.Forms.MenuItem
            Me.mnuRootHelp = New System.Windows.Forms.MenuItem
            Me.mnuHelp = New System.Windows.Forms.MenuItem
            Me.mnuAbout = New System.Windows.Forms.MenuItem
            Me.tlbMdiMain = New System.Windows.Forms.ToolBar
            Me.tbbDeviceList = New System.Windows.Forms.ToolBarButton
            Me.tbbRegistration = New System.Windows.Forms.ToolBarButton
            Me.imgMdiMain = New System.Windows.Forms.ImageList(Me.components)
            Me.stbMdiMain_No = New System.Windows.Forms.StatusBar
            Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
            Me.SuspendLayout()
            '
            'mnuMdiMain
            '
            Me.mnuMdiMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuDevice, Me.mnuTool, Me.mnuWindow, Me.mnuRootHelp})
            '
            'mnuFile
            '
            Me.mnuFile.Index = 0
            Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuExit})
            Me.mnuFile.MergeType = System.Windows.Forms.MenuMerge.MergeItems
            Me.mnuFile.Text = "mnuFile"
            '
            'mnuExit
            '
            Me.mnuExit.Index = 0
            Me.mnuExit.MergeOrder = 10
            Me.mnuExit.Text = "mnuExit"
            '
            'mnuDevice
            '
            Me.mnuDevice.Index = 1
            Me.mnuDevice.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRegistration, Me.mnuDeviceList})
            Me.mnuDevice.MergeOrder = 1
            Me.mnuDevice.MergeType = System.Windows.Forms.MenuMerge.MergeItems
            Me.mnuDevice.Text = "mnuDevice"
            '
            'mnuRegistration
            '
            Me.mnuRegistration.Index = 0
            Me.mnuRegistration.MergeOrder = 5
            Me.mnuRegistration.Text = "mnuRegistration"
            '
            'mnuDeviceList
            '
            Me.mnuDeviceList.Index = 1
            Me.mnuDeviceList.MergeOrder = 6
            Me.mnuDeviceList.Text = "mnuDeviceList"
            '
            'mnuTool
            '
            Me.mnuTool.Index = 2
            Me.mnuTool.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuServer, Me.mnuLine3, Me.mnuLog, Me.mnuPhoneBook})
            Me.mnuTool.MergeOrder = 2
            Me.mnuTool.Text = "mnuTool"
            '
            'mnuServer
            '
            Me.mnuServer.Index = 0
            Me.mnuServer.Text = "mnuServer"
            '
            'mnuLine3
            '
            Me.mnuLine3.Index = 1
            Me.mnuLine3.Text = "mnuLine3"
            '
            'mnuLog
            '
            Me.mnuLog.Index = 2
            Me.mnuLog.Text = "mnuLog"
            '
            'mnuPhoneBook
            '
            Me.mnuPhoneBook.Index = 3
            Me.mnuPhoneBook.Text = "mnuPhoneBook"
            '
            'mnuWindow
            '
            Me.mnuWindow.Index = 3
            Me.mnuWindow.MdiList = True
            Me.mnuWindow.MergeOrder = 4
            Me.mnuWindow.Text = "mnuWindow"
            '
            'mnuRootHelp
            '
            Me.mnuRootHelp.Index = 4
            Me.mnuRootHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelp, Me.mnuAbout})
            Me.mnuRootHelp.MergeOrder = 5
            Me.mnuRootHelp.Text = "mnuRootHelp"
            '
            'mnuHelp
            '
            Me.mnuHelp.Index = 0
            Me.mnuHelp.Text = "mnuHelp"
            '
            'mnuAbout
            '
            Me.mnuAbout.Index = 1
            Me.mnuAbout.Text = "mnuAbout"
            '
            'tlbMdiMain
            '
            Me.tlbMdiMain.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
            Me.tlbMdiMain.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbDeviceList, Me.tbbRegistration})
            Me.tlbMdiMain.ButtonSize = New System.Drawing.Size(23, 22)
            Me.tlbMdiMain.DropDownArrows = True
            Me.tlbMdiMain.ImageList = Me.imgMdiMain
            Me.tlbMdiMain.Location = New System.Drawing.Point(0, 0)
            Me.tlbMdiMain.Name = "tlbMdiMain"
            Me.tlbMdiMain.ShowToolTips = True
            Me.tlbMdiMain.Size = New System.Drawing.Size(734, 28)
            Me.tlbMdiMain.TabIndex = 1
            '
            'tbbDeviceList
            '
            Me.tbbDeviceList.ImageIndex = 0
            Me.tbbDeviceList.Tag = "Device List"
            '
            'tbbRegistration
            '
            Me.tbbRegistration.ImageIndex = 1
            Me.tbbRegistration.Tag = "devRegistration"
            '
            'imgMdiMain
            '
            Me.imgMdiMain.ImageSize = New System.Drawing.Size(16, 16)
            Me.imgMdiMain.ImageStream = CType(resources.GetObject("imgMdiMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
            Me.imgMdiMain.TransparentColor = System.Drawing.Color.Transparent
            '
            'stbMdiMain_No
            '
            Me.stbMdiMain_No.Location = New System.Drawing.Point(0, 511)
            Me.stbMdiMain_No.Name = "stbMdiMain_No"
            Me.stbMdiMain_No.ShowPanels = True
            Me.stbMdiMain_No.Size = New System.Drawing.Size(734, 22)
            Me.stbMdiMain_No.TabIndex = 2
            Me.stbMdiMain_No.Text = "StatusBar1"
            '
            'MainForm
            '
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
            Me.ClientSize = New System.Drawing.Size(734, 533)
            Me.Controls.Add(Me.stbMdiMain_No)
            Me.Controls.Add(Me.tlbMdiMain)
            Me.HelpProvider1.SetHelpKeyword(Me, "/data/SRF_hajimeni.html")
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.IsMdiContainer = True
            Me.Menu = Me.mnuMdiMain
            Me.MinimumSize = New System.Drawing.Size(620, 560)
            Me.Name = "MainForm"
            Me.HelpProvider1.SetShowHelp(Me, True)
            Me.ShowInTaskbar = True
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "セットアップツール"
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
