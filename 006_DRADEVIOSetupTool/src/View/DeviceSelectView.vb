' Lists the devices to work on and opens an application settings window for the selected one as a
' child of the same MDI parent. When the form loads, the device list is filled from
' TargetDeviceList and a one-shot timer selects the first row. Opening a device asks for any
' passwords that are not saved, reads its application list through a device factory, and reshapes
' that list before handing it to ApplicationView. Handlers are added in the constructor,
' initialSetting and Load, and myDestructor removes those from initialSetting and Load. Unhandled
' UI-thread exceptions are appended to an error log and may end the application.
Option Strict On

Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.SetupTool.Constant
Imports DRADEVIO.SetupTool.View.DeviceManagement
Imports System.IO

Namespace View
''' <summary>
''' デバイスリスト表示フォーム
''' </summary>
''' <remarks></remarks>
Public Class DeviceSelectView
    Inherits DRADEVIO.SetupTool.View.BaseForm


#Region "変数定義"
    ''' <summary>
    ''' デバイスphdllディレクトリ
    ''' </summary>
    ''' <remarks></remarks>
    Private Const DIR_LIBRARY As String = "Library"
    ''' <summary>
    ''' デバイスphファイルディレクトリ
    ''' </summary>
    ''' <remarks></remarks>
    Private Const DIR_PH As String = "Ph"
    ''' <summary>
    ''' デバイスphdllファイル
    ''' </summary>
    ''' <remarks></remarks>
    Private Const FIL_DEVPH As String = "devph"
    ''' <summary>
    ''' dllファイル
    ''' </summary>
    ''' <remarks></remarks>
    Private Const EXT_DLL As String = ".dll"

    ''' <summary>
    ''' 処理対象デバイスリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private devList As DeviceIdList

    ''' <summary>
    ''' リストのソート
    ''' </summary>
    ''' <remarks></remarks>
    Private sorter As Framework.Utilities.ListViewItemComparer

    ''' <summary>
    ''' ソートの対象となるカラムindex
    ''' </summary>
    ''' <remarks></remarks>
    Private sorterIndex As Integer = 0


#End Region


#Region "constructor"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.initialSetting()

        ' Load fills the list, so TargetDeviceList has to be assigned between construction and
        ' showing the form for any rows to appear.
        AddHandler Me.Load, AddressOf Me.DeviceSelectView_Load
        AddHandler Me.Closed, AddressOf Me.DeviceSelectView_Closed
        AddHandler tmrDeviceList.Tick, AddressOf Me.tmrDeviceList_Tick
        AddHandler lklHelp_Acs.LinkClicked, AddressOf Me.lklHelp_Acs_LinkClicked

    End Sub
#End Region


#Region "public Method"
    ''' <summary>
    ''' 処理対象デバイスリストを一覧に表示します.
    ''' </summary>
    ''' <remarks>Columns: address, model name, registered name, nickname (sysName).</remarks>
    Public Sub SetDeviceListView()
        ' Each row's Tag holds its DeviceId, which navigateOpenDeivce reads back from the first
        ' selected row.
        Dim i As Integer
        Dim item As ListViewItem

        ' BeginUpdate and EndUpdate stop the list from redrawing once per added row. Clearing
        ' first means calling this again rebuilds the list instead of adding duplicate rows.
        Me.lvwDeviceList_No.BeginUpdate()
        Me.lvwDeviceList_No.Items.Clear()
        ' With no list assigned, the view is left empty rather than throwing.
        If Not Me.devList Is Nothing Then
            For i = 0 To Me.devList.Count - 1
                item = New ListViewItem(Me.devList(i).IpAddress, 0)
                item.SubItems.Add(Me.devList(i).ProductName)
                item.SubItems.Add(Me.devList(i).RegistName)
                item.SubItems.Add(Me.devList(i).SysName)
                item.Tag = Me.devList(i)
                Me.lvwDeviceList_No.Items.Add(item)
            Next
        End If
        Me.lvwDeviceList_No.EndUpdate()
    End Sub
#End Region

#Region "public Property"
    ''' <summary>
    ''' 処理対象デバイスリスト
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property TargetDeviceList() As DeviceIdList
        Get
            ' The form keeps this reference as it is, so rows shown come from the same DeviceId
            ' objects the caller owns, and password changes made here land on them.
            Return devList
        End Get
        Set(ByVal Value As DeviceIdList)
            devList = Value
        End Set
    End Property


    ''' <summary>
    ''' ソートを行うカラムIndex
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property SortIndex() As Integer
        Get
            ' ListSort updates this after every header click, so reading it gives the last sorted
            ' column.
            Return Me.sorterIndex
        End Get
        Set(ByVal value As Integer)
            Me.sorterIndex = value
        End Set
    End Property

#End Region

#Region "private  Method"
    ''' <summary>
    ''' 初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initialSetting()
        'ハンドラ登録
        AddHandler Application.Idle, AddressOf Me.applicationIdle
        ' The button, menu item, context menu item and a double-click on a row all lead to the
        ' same handler, which checks for a selection itself.
        AddHandler btnOpenDevice_AcsD.Click, AddressOf Me.navigateOpenDeivce

        AddHandler mnuOpenDevice.Click, AddressOf Me.navigateOpenDeivce
        AddHandler ctmOpenDevice.Click, AddressOf Me.navigateOpenDeivce
        AddHandler lvwDeviceList_No.DoubleClick, AddressOf Me.navigateOpenDeivce

    End Sub

    ''' <summary>
    ''' 終了処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myDestructor()

        ' Application.Idle and Application.ThreadException are shared events that keep a reference
        ' to this form until the handler is removed. ThreadException is registered in Load, not in
        ' initialSetting.
        RemoveHandler Application.Idle, AddressOf Me.applicationIdle
        RemoveHandler Application.ThreadException, AddressOf Me.SetupToolExceptionHandler
        RemoveHandler btnOpenDevice_AcsD.Click, AddressOf Me.navigateOpenDeivce
        RemoveHandler mnuOpenDevice.Click, AddressOf Me.navigateOpenDeivce
        RemoveHandler ctmOpenDevice.Click, AddressOf Me.navigateOpenDeivce
        RemoveHandler lvwDeviceList_No.DoubleClick, AddressOf Me.navigateOpenDeivce


    End Sub


    ''' <summary>
    ''' 同じデバイスの画面が既に開かれているか確認し、開かれていれば前面に表示します.
    ''' </summary>
    ''' <param name="devid">対象デバイス</param>
    ''' <returns>既に開かれている場合、true</returns>
    ''' <remarks></remarks>
    Private Function checkIsSameApplicationView(ByVal devid As DeviceId) As Boolean
        ' MDI children with index 0 are never checked, and a match needs the child's Tag to be a
        ' DeviceId equal to devid. ApplicationView windows get that Tag in navigateOpenDeivce.
        Dim i As Integer

        ' With only one child, the upper bound is 0 and the loop is skipped, so the result is
        ' False.
        If Me.MdiParent.MdiChildren.GetUpperBound(0) > 0 Then
            For i = 1 To Me.MdiParent.MdiChildren.GetUpperBound(0)
                If devid.Equals(CType(Me.MdiParent.MdiChildren(i).Tag, DeviceId)) Then
                    Me.MdiParent.MdiChildren(i).BringToFront()
                    Return True
                End If
            Next
        End If

        Return False
    End Function


    ''' <summary>
    ''' デバイスファクトリークラス設定処理
    ''' </summary>
    ''' <returns>デバイスファクトリークラスのインスタンス</returns>
    ''' <remarks></remarks>
    Private Function setDeviceFactory() As Framework.Devices.DeviceFactoryBase
        ' A new factory is built on every call, and it is given this form's resource manager.
        Return New Framework.Devices.Mosel.DeviceFactory(Me.myResMan)
    End Function


    ''' <summary>
    ''' デバイスphdllファイルのパスを取得します.
    ''' </summary>
    ''' <param name="ver">バージョン</param>
    ''' <returns>デバイスphdllファイルのパス</returns>
    ''' <remarks></remarks>
    Private Function getLibraryPath(ByVal ver As String) As String
        ' Example: with ver "2", the path becomes SystemDataDirectory\Library\Ph2\devph2.dll.
        Dim dirPath As String = Path.Combine(Path.Combine(SystemDataDirectory, DIR_LIBRARY), DIR_PH & ver)
        Dim fileName As String = FIL_DEVPH & ver & EXT_DLL
        Return Path.Combine(dirPath, fileName)
    End Function


    ''' <summary>
    ''' アプリケーション一覧に初期値を設定します.
    ''' </summary>
    ''' <param name="apps">アプリケーション一覧</param>
    ''' <remarks></remarks>
    Private Sub setDefaultDataInSetupTool(ByVal apps As Framework.Devices.Mosel.PanelApplications.ApplicationList)
        ' The loop always visits indexes 0 to 4, so apps must hold at least five entries. Blank
        ' entries only get their three index fields set.
        Dim i As Integer

        For i = 0 To 4
            apps(i).Index = i
            apps(i).InitIndex = i
            apps(i).NowIndex = i
            If Not apps(i).IsBlank Then
                Me.setIndexForSetupTool(apps(i))
                Me.deleteFixedElement(apps(i))
            End If
        Next

        ' The list's default index is lowered by one, the same shift setIndexForSetupTool makes
        ' for each select item. Example: 3 becomes 2.
        apps.DefaultIndex -= 1
    End Sub


    ''' <summary>
    ''' 選択項目の初期選択Indexを設定します.
    ''' </summary>
    ''' <param name="app">アプリケーション情報</param>
    ''' <remarks></remarks>
    Private Sub setIndexForSetupTool(ByVal app As Framework.Devices.Mosel.PanelApplications.ApplicationInformation)
        ' The first panel screen is cast to SetupChildScreen, so an application whose first screen
        ' is another type fails here.
        Dim i As Integer
        Dim screen As Framework.Devices.Mosel.PanelApplications.SetupChildScreen = CType(app.PanelFirstScreen, Framework.Devices.Mosel.PanelApplications.SetupChildScreen)

        For i = 0 To screen.Items.Count - 1
            If screen.Items(i).Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.Select Then
                Dim selectItem As Framework.Devices.Mosel.PanelApplications.SelectTypeItem = CType(screen.Items(i).Value, Framework.Devices.Mosel.PanelApplications.SelectTypeItem)
                ' Each Select-type item's default index goes down by one, and other item types are
                ' left as they are.
                selectItem.DefaultIndex -= 1
            End If
        Next
    End Sub


    ''' <summary>
    ''' 先頭の固定項目を削除します.
    ''' </summary>
    ''' <param name="app">アプリケーション情報</param>
    ''' <remarks></remarks>
    Private Sub deleteFixedElement(ByVal app As Framework.Devices.Mosel.PanelApplications.ApplicationInformation)
        ' This runs after setIndexForSetupTool, so a "Frmt" item's DefaultIndex has already been
        ' lowered by one when it is copied into FileTypeItemHidden.
        Dim i As Integer
        Dim screen As Framework.Devices.Mosel.PanelApplications.SetupChildScreen = CType(app.PanelFirstScreen, Framework.Devices.Mosel.PanelApplications.SetupChildScreen)

        ' Example: 7 items leave 2 after five removals of the item at index 0. With 5 or fewer
        ' items, nothing is removed.
        If screen.Items.Count > 5 Then
            For i = 0 To 4
                ' The item is checked before it is removed, so only "Frmt" items among the first
                ' five are captured. If more than one appears, the last one wins.
                If screen.Items(0).TagName.Equals("Frmt") Then
                    app.FileTypeItemHidden = CType(CType(screen.Items(0).Value, Framework.Devices.Mosel.PanelApplications.SelectTypeItem).DefaultIndex, Framework.Devices.Mosel.PanelApplications.FileItemTypes)
                End If
                screen.Items.RemoveAt(0)
            Next
        End If
    End Sub


    ''' <summary>
    ''' デバイス検索が選択された時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub navigateSearchDevice(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.ShowDeviceSearchDialog()
    End Sub


    ''' <summary>
    ''' デバイス検索ダイアログを表示します.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowDeviceSearchDialog()
        ' The dialog is given the resource manager and disposed whatever it returns, and its
        ' result is not used.
        Dim deviceDialog As New DeviceSearchView
        deviceDialog.ResourceManager = Me.myResMan
        Try
            If deviceDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            End If
        Finally
            deviceDialog.Dispose()
            deviceDialog = Nothing
        End Try


    End Sub

    ''' <summary>
    ''' パスワード入力画面を表示します.
    ''' </summary>
    ''' <param name="isAdmin">管理者モードかどうかを指定します(true=管理者モード、false=ユーザーモード)</param>
    ''' <returns>パスワード入力ダイアログボタンで「OK」が押下された場合（正常に入力された場合）、true </returns>
    ''' <remarks></remarks>
    Private Function showPasswordView(ByVal isAdmin As Boolean, ByVal dev As DeviceId) As Boolean
        ' The explanation text comes from the resource manager and depends on which of the two
        ' passwords is asked for.
        Dim pwd As New View.SinglePasswordView
        If isAdmin Then
            pwd.Explanation = Me.myResMan.GetString("DRADEVIO.SetupTool.View.SinglePasswordView.AdminPassword")
        Else
            pwd.Explanation = Me.myResMan.GetString("DRADEVIO.SetupTool.View.SinglePasswordView.ApiPassword")
        End If

        pwd.ResourceManager = Me.myResMan
        pwd.IsAdminPasswordForm = isAdmin
        Try
            ' The dialog's owner is this form's Parent, not the form itself. Nothing on dev
            ' changes unless OK is pressed.
            If pwd.ShowDialog(Me.Parent) = Windows.Forms.DialogResult.OK Then
                With dev
                    If isAdmin Then
                        ' In admin mode only the operator password and its save flag are written.
                        ' The Open API branch also writes the account name.
                        .DeviceOperator.Password = pwd.Password
                        .IsDevicePasswordSave = pwd.IsSavePassword

                    Else
                        .OpenApiSetting.Account = pwd.UserName
                        .OpenApiSetting.Password = pwd.Password
                        .IsOpenApiPasswordSave = pwd.IsSavePassword
                    End If
                End With
                Return True
            Else
                Return False
            End If
        Finally
            pwd.Dispose()
            pwd = Nothing
        End Try

    End Function


    ''' <summary>
    ''' フォームの読み込み
    ''' </summary>
    Private Sub DeviceSelectView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The style key has to be set before restoreFormStyle, and saveFormStyle in Closed uses
        ' the same key.
        Me.myStyleKey = "DeviceSelectView"
        Me.restoreFormStyle()
        Me.setListViewColumnResource(Me.lvwDeviceList_No)
        Me.SetDeviceListView()

        ' Unhandled exceptions on the UI thread go to the error log.
        AddHandler Application.ThreadException, AddressOf Me.SetupToolExceptionHandler

        ' The first row is selected once the window is shown.
        Me.tmrDeviceList.Enabled = True
    End Sub

    ''' <summary>
    ''' フォームを閉じる際の処理
    ''' </summary>
    Private Sub DeviceSelectView_Closed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The timer is stopped so a pending tick cannot touch the list after the form closes.
        Me.tmrDeviceList.Enabled = False
        Me.saveFormStyle()
    End Sub

    ''' <summary>
    ''' 表示後、先頭のデバイスを選択します.
    ''' </summary>
    Private Sub tmrDeviceList_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The timer turns itself off first, so it acts only once per Load. A row the user has
        ' already selected is left as it is.
        Me.tmrDeviceList.Enabled = False
        If Me.lvwDeviceList_No.Items.Count > 0 AndAlso Me.lvwDeviceList_No.SelectedItems.Count = 0 Then
            Me.lvwDeviceList_No.Items(0).Selected = True
        End If
        Me.lvwDeviceList_No.Focus()
    End Sub

    ''' <summary>
    ''' ヘルプ
    ''' </summary>
    Private Sub lklHelp_Acs_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.showHelp(Me.HelpProvider1)
    End Sub

    ''' <summary>
    ''' デバイスが選択されている時だけ「デバイスを開く」を有効にします.
    ''' </summary>
    Private Sub applicationIdle(ByVal sender As Object, ByVal e As EventArgs)
        ' This runs each time the message queue goes idle, so the three open commands follow the
        ' selection without selection-change handlers.
        Dim isSelected As Boolean = Me.lvwDeviceList_No.SelectedItems.Count > 0
        Me.btnOpenDevice_AcsD.Enabled = isSelected
        Me.mnuOpenDevice.Enabled = isSelected
        Me.ctmOpenDevice.Enabled = isSelected
    End Sub

    ''' <summary>
    ''' 一覧を指定したカラムで並べ替えます. 同じカラムをもう一度指定すると逆順になります.
    ''' </summary>
    Private Sub ListSort(ByVal column As Integer)
        ' Example: clicking column 2 first sorts ascending, a second click sorts descending, and a
        ' third click sorts ascending again (the Else branch). Clicking column 1 at any point
        ' restarts at ascending.
        If Me.sorter Is Nothing Then
            Me.sorter = New Framework.Utilities.ListViewItemComparer(column)
            Me.sorter.Order = SortOrder.Ascending
        ElseIf Me.sorter.SortCol = column AndAlso Me.sorter.Order = SortOrder.Ascending Then
            Me.sorter.Order = SortOrder.Descending
        Else
            Me.sorter.SortCol = column
            Me.sorter.Order = SortOrder.Ascending
        End If
        Me.sorterIndex = column
        ' IsAscending and sorterIndex record the current sort state outside the comparer.
        Me.IsAscending = (Me.sorter.Order = SortOrder.Ascending)
        Me.lvwDeviceList_No.ListViewItemSorter = Me.sorter
        Me.lvwDeviceList_No.Sort()
    End Sub

    ''' <summary>
    ''' 選択されたデバイスのアプリケーション設定画面を開きます.
    ''' </summary>
    Private Sub navigateOpenDeivce(ByVal sender As Object, ByVal e As EventArgs)
        ' The selection is checked again here because a double-click and the idle-driven enabling
        ' can happen without a selected row.
        If Me.lvwDeviceList_No.SelectedItems.Count = 0 Then
            Return
        End If

        Dim devId As DeviceId = CType(Me.lvwDeviceList_No.SelectedItems(0).Tag, DeviceId)

        ' If a window for this device is already open, it is brought to the front and no password
        ' or connection step runs.
        If Me.checkIsSameApplicationView(devId) Then
            Return
        End If

        ' A password that is not saved is asked for on each open.
        If Not devId.IsDevicePasswordSave AndAlso Not Me.showPasswordView(True, devId) Then
            Return
        End If
        ' Address-only devices skip the Open API prompt entirely.
        If Not devId.IsAddressOnly AndAlso Not devId.IsOpenApiPasswordSave AndAlso Not Me.showPasswordView(False, devId) Then
            Return
        End If

        Dim dev As Framework.Devices.DeviceBaseInformation
        Dim apps As Framework.Devices.Mosel.PanelApplications.ApplicationList
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Catch blocks are tried in order, so the generic ApplicationException branch only
            ' handles exceptions the earlier ones do not match. Each failure shows its message and
            ' leaves without opening a window.
            dev = Me.setDeviceFactory().GetDevice(devId)
            ' The device numbers its slots from 1 (ApplicationView writes slot i as i + 1).
            apps = CType(dev.GetApplicationEditor(devId.DeviceOperator).GetApplicationList(1, COUNT_APP + 1), Framework.Devices.Mosel.PanelApplications.ApplicationList)
        Catch ex As Framework.Devices.DeviceConnectException
            ShowErrorMessage("Error.Connect", "")
            Return
        Catch ex As Framework.Devices.DeviceConnectTimeOutException
            ShowErrorMessage("DeviceTimeOut", "")
            Return
        Catch ex As Framework.Devices.DeviceLockFailedException
            ShowErrorMessage("Error.DeviceLock", "")
            Return
        Catch ex As Framework.Devices.PasswordErrorException
            ' Password, authentication and Open API failures all show the same password error.
            ShowErrorMessage("Error.Password", "")
            Return
        Catch ex As Framework.Devices.DeviceAuthenticationFailureException
            ShowErrorMessage("Error.Password", "")
            Return
        Catch ex As Framework.Devices.OpenApi.OpenApiException
            ShowErrorMessage("Error.Password", "")
            Return
        Catch ex As System.ApplicationException
            ShowErrorMessage("Error.GetApplication", "")
            Return
        Finally
            ' The wait cursor is reset on success and on every failure path.
            Cursor.Current = Cursors.Default
        End Try

        ' apps is changed in place (indexes reset, leading fixed items removed) before
        ' ApplicationView receives it.
        Me.setDefaultDataInSetupTool(apps)

        Dim view As New ApplicationView
        view.ResourceManager = Me.myResMan
        view.ServerList = Me.myServerList
        view.TargetData(dev, apps)
        ' This Tag is what checkIsSameApplicationView compares against on later opens.
        view.Tag = devId
        view.MdiParent = Me.MdiParent
        view.Show()
    End Sub

    ''' <summary>
    ''' 未処理の例外をエラーログに出力します.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SetupToolExceptionHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        ' When error logging is off, the handler returns before writing the log or showing the
        ' error message, so the application keeps running.
        If Not SystemConfig.IsWriteErrorLog Then
            Return
        End If

        If Not Directory.Exists(LogsDirectory) Then
            Directory.CreateDirectory(LogsDirectory)
        End If

        Dim sb As System.Text.StringBuilder
        Dim sw As StreamWriter
        ' The log path is joined with the startup folder, while the existence check above uses
        ' LogsDirectory as given.
        Dim logPath As String = Path.Combine(Application.StartupPath, Path.Combine(LogsDirectory, "Error.log"))
        sw = Nothing

        If File.Exists(logPath) Then
            Dim fi As New FileInfo(logPath)
            ' Once the log reaches 512000 bytes, it is deleted and the entry below starts a new
            ' file.
            If fi.Length >= 512000 Then
                File.Delete(logPath)
            End If
        End If

        sb = New System.Text.StringBuilder(300)
        Try
            ' The writer opens in append mode and is closed in Finally even if writing fails.
            sw = New StreamWriter(logPath, True)
            With sb
                .Append("********* " & DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss") & " *********" & vbCrLf)
                .Append(e.Exception.ToString())
                .Append(vbCrLf)
                .Append("-----------------------------------------------------")
                .Append(vbCrLf)
            End With
            sw.WriteLine(sb.ToString())
        Finally
            If sw IsNot Nothing Then
                sw.Close()
            End If
        End Try

        ' The application exits only when the error dialog returns OK. Any other result leaves it
        ' running.
        If ShowErrorMessage("ApplicationError", "") = Windows.Forms.DialogResult.OK Then
            Application.Exit()
        End If
    End Sub

#End Region


    Private Sub ctmDeviceList_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmDeviceList.Popup
        ' The context menu's items are updated when it opens, without waiting for the next idle
        ' pass.
        Me.applicationIdle(Me, e)
    End Sub

    Private Sub lvwDeviceList_No_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwDeviceList_No.ColumnClick

        '現在のListViewをソートする
        Me.ListSort(e.Column)

        'ソートカラム設定
        Select Case e.Column
            ' Only columns 0 to 3 set the shared sort column, and other indexes leave it
            ' unchanged.
            Case 0
                BaseForm.SortColum = BaseForm.eSortColum.RegistrationName
            Case 1
                BaseForm.SortColum = BaseForm.eSortColum.NickName
            Case 2
                BaseForm.SortColum = BaseForm.eSortColum.IpAddress
            Case 3
                BaseForm.SortColum = BaseForm.eSortColum.ModelName
        End Select

    End Sub
End Class
End Namespace
