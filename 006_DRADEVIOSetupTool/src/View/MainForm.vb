' Hosts the tool's MDI main window. On startup it loads the device list and the server list from
' XML files, decodes their stored passwords, and then hands the same in-memory list objects to
' each child view and wizard it opens. The device select view is opened as an MDI child; the
' registration, server, log, phone book and about views are modal dialogs. After a confirmed
' registration dialog, the device list is reloaded from its file and pushed into an open device
' select view. An Application.Idle handler enables the phone book and log menus only while at
' least one server is configured.
Imports DRADEVIO.SetupTool.View.DeviceManagement
Imports DRADEVIO.SetupTool.View.Server
Imports DRADEVIO.Framework.Utilities

Namespace View

    ''' <summary>
    ''' メインフォーム
    ''' </summary>
    Partial Public Class MainForm

        Public Sub New()
            MyBase.New()

            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            ' mnuHelp is wired here with AddHandler rather than a Handles clause, so adding
            ' Handles to mnuHelp_Click as well would make it run twice per click.
            AddHandler mnuHelp.Click, AddressOf mnuHelp_Click
        End Sub

#Region "フィールド"
        ''' <summary>
        ''' Device list shared by reference with the child views and wizards; showDeviceRegistView
        ''' replaces it with a new object, so a view keeps the old list unless it is handed the new
        ''' one.
        ''' </summary>
        Private devList As Device.DeviceIdList
#End Region
#Region "コントロールイベント"
        ''' <summary>
        ''' フォームの読み込み
        ''' </summary>
        ''' <param name="sender">イベント発行元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Dim startLeft As Integer = 0

            ' StyleKeyの再設定
            Me.myStyleKey = "MainForm"
            '前終了時のフォームの状態を取得し、適用する。
            Me.restoreFormStyle()
            ' A missing file gives an empty list, so devList and myServerList are never Nothing
            ' once Load has finished; passwords are decoded right after loading, so the in-memory
            ' lists hold decoded values.
            If System.IO.File.Exists(DeviceListFileName) Then
                ' devListファイルがある場合
                devList = CType(DRADEVIO.Framework.Utilities.XmlSerializeUtility.Load(DeviceListFileName, GetType(DRADEVIO.SetupTool.Device.DeviceIdList)), DRADEVIO.SetupTool.Device.DeviceIdList)
                ' 値を復号化します
                Me.decodingDevicePassowrd(devList)
            Else
                ' devListファイルが存在しない場合
                devList = New DRADEVIO.SetupTool.Device.DeviceIdList()
            End If

            If System.IO.File.Exists(ServerFilePath) Then
                myServerList = CType(DRADEVIO.Framework.Utilities.XmlSerializeUtility.Load(ServerFilePath, GetType(DRADEVIO.Framework.Devices.Mosel.PanelApplications.FtpServerSettingList)), DRADEVIO.Framework.Devices.Mosel.PanelApplications.FtpServerSettingList)
                ' 値を復号化します
                Me.decodingServerPassword(myServerList)
            Else
                ' An empty server list leaves the phone book and log menus disabled through
                ' myIdle.
                myServerList = New DRADEVIO.Framework.Devices.Mosel.PanelApplications.FtpServerSettingList()
            End If

            ' コントロールのEnabledプロパティを更新する処理を追加
            AddHandler System.Windows.Forms.Application.Idle, AddressOf Me.myIdle
            ' Opened last, because the device select view receives devList and myServerList, which
            ' must already be loaded.
            Me.showDeviceSelectView()
        End Sub

        ''' <summary>
        ''' Focuses the first MDI child whose Name is "ApplicationView" and does nothing if none is
        ''' open.
        ''' </summary>
        Private Sub checkSameAppView()
            For Each frm As System.Windows.Forms.Form In Me.MdiChildren
                If frm.Name.Equals("ApplicationView") Then
                    frm.Focus()
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>
        ''' Matching is by the form's Name, so renaming that form makes this return Nothing even
        ''' while the view is open.
        ''' </summary>
        Private Function getDeviceSelectView() As System.Windows.Forms.Form
            For Each frm As System.Windows.Forms.Form In Me.MdiChildren
                If frm.Name.Equals("DeviceSelectView") Then
                    Return frm
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' フォームを閉じる際の処理
        ''' </summary>
        ''' <param name="sender">イベント発行元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub MainForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
            ' 現在のフォームの状態を保存する。
            Me.saveFormStyle()
        End Sub
        ''' <summary>
        ''' VersionInformationViewを開く
        ''' </summary>
        ''' <param name="sender">イベント発行元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
            ' Using disposes the dialog after ShowDialog returns, since a form shown modally is
            ' not disposed when it closes.
            Using form As New VersionInformationView()
                form.ResourceManager = Me.myResMan
                form.ShowDialog(Me)
            End Using
        End Sub
        ''' <summary>
        ''' DeviceListViewを開く
        ''' </summary>
        ''' <param name="sender">イベント発行元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub mnuDeviceList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeviceList.Click
            ' 機器一覧を開く
            showDeviceSelectView()
        End Sub
        ''' <summary>
        ''' 閉じる
        ''' </summary>
        ''' <param name="sender">イベント発行元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
            ' フォームを閉じる
            Me.Close()
        End Sub
        ''' <summary>
        ''' LogManagementWizard を開く
        ''' </summary>
        ''' <param name="sender">イベント発行元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub mnuLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLog.Click
            ' The wizard receives the same list objects MainForm holds, so changes it makes to
            ' them are visible here without reloading.
            Using form As Wizard.LogManagementWizard.LogManagementWizardBase = New Wizard.LogManagementWizard.LogManagementWizardBase()
                With form
                    .ResourceManager = Me.myResMan
                    .ServerList = myServerList
                    .TargetDeviceList = devList
                End With
                If form.ShowDialog(Me) = DialogResult.OK Then
                End If
            End Using
        End Sub
        ''' <summary>
        ''' PhoneBookWizard を開く
        ''' </summary>
        ''' <param name="sender">イベント発行元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub mnuPhoneBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhoneBook.Click
            Using form As Wizard.PhoneBookWizard.PhoneBookWizardBase = New Wizard.PhoneBookWizard.PhoneBookWizardBase()
                With form
                    .ResourceManager = Me.myResMan
                    .ServerList = myServerList
                    .TargetDeviceList = devList
                End With
                If form.ShowDialog(Me) = DialogResult.OK Then
                End If
            End Using
        End Sub
        ''' <summary>
        ''' DeviceRegistViewを開く
        ''' </summary>
        ''' <param name="sender">イベント発行元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub mnuRegistration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegistration.Click
            Me.showDeviceRegistView()
        End Sub
        ''' <summary>
        ''' ServerListViewを開く
        ''' </summary>
        ''' <param name="sender">イベント発行元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub mnuServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServer.Click
            ' The server list is passed by reference, and myIdle re-reads its Count on the next
            ' idle, so the wizard menus reflect servers added or removed here.
            Using form As Server.ServerListView = New Server.ServerListView()
                With form
                    .ResourceManager = Me.myResMan
                    .ServerList = myServerList
                End With
                If form.ShowDialog(Me) = DialogResult.OK Then
                End If
            End Using
        End Sub
        ''' <summary>
        ''' DeviceRegistViewを開く
        ''' </summary>
        Friend Sub showDeviceRegistView()
            ' Only an OK result triggers the refresh; any other result leaves devList and the
            ' device select view untouched.
            Using deviceRegistView As DeviceManagement.DeviceRegistView = New DeviceManagement.DeviceRegistView()
                ' ターゲット機器一覧を設定
                deviceRegistView.TargetDeviceList = devList
                deviceRegistView.ResourceManager = Me.myResMan
                If deviceRegistView.ShowDialog(Me) = DialogResult.OK Then
                    '機器追加・更新・削除が行われた場合、DeviceSelectViewの機器一覧を更新する
                    Dim targetForm As DeviceSelectView = CType(getDeviceSelectView(), DeviceSelectView)
                    ' The list is re-read from DeviceListFileName instead of being taken from the
                    ' dialog, so the saved file decides what is shown; it must be decoded again
                    ' just like at startup.
                    devList = CType(DRADEVIO.Framework.Utilities.XmlSerializeUtility.Load(DeviceListFileName, GetType(DRADEVIO.SetupTool.Device.DeviceIdList)), DRADEVIO.SetupTool.Device.DeviceIdList)
                    ' 値を復号化します
                    Me.decodingDevicePassowrd(devList)

                    ' With no device select view open, only devList is refreshed, and the next
                    ' view opened by showDeviceSelectView picks it up.
                    If (Not IsNothing(targetForm)) Then
                        targetForm.TargetDeviceList = devList
                        targetForm.SetDeviceListView()
                    End If
                End If
            End Using
        End Sub
        ''' <summary>
        ''' DeviceSelectViewを開く
        ''' </summary>
        Private Sub showDeviceSelectView()
            ' At most one device select view is kept: an existing one is focused instead of a
            ' second being created.
            For Each frm As System.Windows.Forms.Form In Me.MdiChildren
                If frm.Name.Equals("DeviceSelectView") Then
                    frm.Focus()
                    Exit Sub
                End If
            Next
            Dim deveiceSelectView As DeviceSelectView = New DeviceSelectView()
            With deveiceSelectView
                ' Setting MdiParent before Show places the view inside the main window rather than
                ' as a separate top-level form.
                .MdiParent = Me
                ' ターゲット機器一覧を設定
                .TargetDeviceList = devList
                .ResourceManager = Me.myResMan
                .ServerList = myServerList
            End With
            deveiceSelectView.Show()
        End Sub
        ''' <summary>
        ''' コントロールのEnabledプロパティを更新する
        ''' </summary>
        ''' <remarks>The phone book and log wizards read from a RightFax server, so they need one.</remarks>
        Private Sub myIdle(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Idle fires whenever the message queue empties, so the menu state follows list
            ' changes without an explicit refresh; Nothing and an empty list are treated alike,
            ' e.g. Count 0 disables both items and Count 1 enables them.
            Dim hasServer As Boolean = Not myServerList Is Nothing AndAlso myServerList.Count > 0
            Me.mnuPhoneBook.Enabled = hasServer
            Me.mnuLog.Enabled = hasServer
        End Sub
        ''' <summary>
        ''' ヘルプを開く
        ''' </summary>
        ''' <param name="sender">イベント発行元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.showHelp(Me.HelpProvider1)
        End Sub
        Private Sub tlbMdiMain_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMdiMain.ButtonClick
            Dim strBtnTag As String
            ' Buttons are dispatched by their Tag text, which must match exactly, including the
            ' space in "Device List"; every button needs a Tag, since ToString is called on it,
            ' and tags matching neither branch do nothing.
            strBtnTag = e.Button.Tag.ToString

            If strBtnTag = "Device List" Then
                Me.showDeviceSelectView()
            ElseIf strBtnTag = "devRegistration" Then
                Me.showDeviceRegistView()
            End If
        End Sub

#End Region
    End Class
End Namespace
