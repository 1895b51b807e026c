Imports DRADEVIO.Common.Windows.Forms
Imports DRADEVIO.Framework.Core
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.Devices.Address
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications.RightFaxNotification
Imports DRADEVIO.SetupTool.Model

Namespace View.ApplicationSetting.NotifySetting
    Partial Public Class NotificationSettingPanel
        Inherits NotifyItemPanelBase

        Public Sub New()
            MyBase.New()

            InitializeComponent()
            myUsedResource = True
            ' Load, not the constructor, builds the list, because it reads myNotifyList, myOwner
            ' and myResMan, and the constructor sets none of them.
            AddHandler Load, AddressOf NotificationSettingPanel_Load
            ' Wired after InitializeComponent, since lvwNotification_No and timerFocus exist only
            ' once it has run.
            AddHandler lvwNotification_No.SelectedIndexChanged, AddressOf lvwNotification_No_SelectedIndexChanged
            AddHandler timerFocus.Tick, AddressOf timerFocus_Tick
        End Sub


        '－－－－－－－－－－－－－－－－変数－－－－－－－－－－－－－－－－
        'STCファイルの一番目のLIST VIEWITEM定義
        Private Const LISTVIEW_ITEM_STRING As String = "DRADEVIO.SetupTool.View.ApplicationSetting.NotificationSettingPanel.ListViewItem"

        'このパネル用としての通知情報リスト
        Private notifList As NotificationInformationList
        'Infoパネル用の子パネル
        Private contrl As NotifyItemPanelBase


        '－－－－－－－－－－－－－－－－処理－－－－－－－－－－－－－－－－

        ''' <summary>
        ''' 通知の一覧を表示し、先頭の通知を選択する
        ''' </summary>
        Private Sub NotificationSettingPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
            notifList = myNotifyList
            myOwner.SetPanelColumnResource(lvwNotification_No, getClassFullPath())
            lvwNotification_No.Items.Clear()
            ' Builds one row per notification, in list order. Columns 0 (enabled) and 2 (timing)
            ' start blank so that setListViewText can fill them here and after every commit.
            For i As Integer = 0 To notifList.Count - 1
                Dim lvi As New ListViewItem("")
                lvi.SubItems.Add(myResMan.GetString(LISTVIEW_ITEM_STRING & "." & notifList(i).GetType().Name))
                lvi.SubItems.Add("")
                lvwNotification_No.Items.Add(lvi)
            Next
            setListViewText()
            If lvwNotification_No.Items.Count > 0 Then
                ' Selecting row 0 raises SelectedIndexChanged, which creates the first child
                ' panel. An empty list leaves no child panel at all.
                lvwNotification_No.Items(0).Selected = True
            End If
            ' Focus is moved to the list on the timer's first tick rather than during Load.
            timerFocus.Enabled = True
        End Sub

        ''' <summary>
        ''' 一覧の有効・通知タイミングを通知の内容で表示する
        ''' </summary>
        Private Sub setListViewText()
            ' Indexes notifList with the row index, so it depends on the row count matching the
            ' list count as built in Load.
            For i As Integer = 0 To lvwNotification_No.Items.Count - 1
                With lvwNotification_No.Items(i)
                    If notifList(i).Enabled Then
                        .SubItems(0).Text = myResMan.GetString(LISTVIEW_ITEM_STRING & ".Enable")
                    Else
                        .SubItems(0).Text = myResMan.GetString(LISTVIEW_ITEM_STRING & ".Disable")
                    End If
                    .SubItems(2).Text = getNotifyValueString(notifList(i))
                End With
            Next
        End Sub

        ''' <summary>
        ''' 選択された通知の設定パネルを表示する（表示中のパネルの内容は確定する）
        ''' </summary>
        Private Sub lvwNotification_No_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim newPanel As NotifyItemPanelBase = Nothing
            ' A ListView raises this event with an empty selection when rows are switched.
            ' Returning keeps the current panel until a row is actually selected.
            If lvwNotification_No.SelectedIndices.Count = 0 Then
                Return
            End If
            ' Commits before disposing so the outgoing panel's edits reach notifList. Skipping
            ' this would drop them. The error flag is ignored here.
            commitItemPanel()
            If Not contrl Is Nothing Then
                contrl.Dispose()
                contrl = Nothing
            End If

            ' Chooses the editor by runtime type name. Any type other than PrintNotification or
            ' EmailNotification gets a FileNotificationPanel.
            Select Case notifList(lvwNotification_No.SelectedIndices(0)).GetType().Name
                Case "PrintNotification"
                    newPanel = New PrintNotificationPanel
                Case "EmailNotification"
                    newPanel = New EmailNotificationPanel
                Case Else
                    newPanel = New FileNotificationPanel
            End Select
            With newPanel
                .ResourceManager = myResMan
                ' The child receives the whole list, not a single entry. The base class offers
                ' getNotifyIndex to find an entry by type name.
                .NotifySettingData = notifList
                .FunctionNodeInfo = myNodeInfo
            End With
            contrl = newPanel
            contrl.Show(pnlBottom_No, myOwner)
        End Sub

        Private Sub timerFocus_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Disabled first so the tick handler runs only once.
            timerFocus.Enabled = False
            lvwNotification_No.Focus()
        End Sub

        ''' <summary>
        ''' 表示中の通知パネルの内容を確定し、一覧の表示を更新する
        ''' </summary>
        ''' <returns>True: 規則に反する入力がある</returns>
        Private Function commitItemPanel() As Boolean
            If contrl Is Nothing Then
                Return False
            End If
            ' Reading NotifySettingData runs the child's setEditNotifyData, so the child's edits
            ' are written into the list before the list view is refreshed.
            notifList = contrl.NotifySettingData
            setListViewText()
            ' Checks every entry, not only the one shown. An entry left invalid from an earlier
            ' selection still makes this return True.
            For i As Integer = 0 To notifList.Count - 1
                If notifList(i).DataStatus = DRADEVIO.Framework.Devices.ApplicationData.DataStatusTypes.invalid Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' 通知の設定をアプリケーションへ確定する
        ''' </summary>
        Public Overrides Sub setEditAppData()
            ' With no child panel, commitItemPanel returns False, and the current notifList is
            ' stored as valid.
            Dim hasError As Boolean = commitItemPanel()
            ' The list is stored even when it contains invalid entries. The error is reported
            ' separately through the data state.
            myAppPck.EditAppData.RightFaxNotifications = notifList
            If hasError Then
                raiseDataStateChanged(DRADEVIO.SetupTool.Device.Applications.DataStateTypes.ErrorDataExist)
            Else
                raiseDataStateChanged(DRADEVIO.SetupTool.Device.Applications.DataStateTypes.NoUpdateData)
            End If
        End Sub

        Private Function getNotifyValueString(ByVal notify As FileNotification) As String
            ' Keys come from the runtime type's namespace, e.g.
            ' "DRADEVIO.SetupTool.View.ApplicationSetting.NotifySetting.NotifyItem.Error". A
            ' subclass in another namespace would look up different keys.
            Dim err As String = myResMan.GetString(Me.GetType.Namespace & ".NotifyItem.Error")
            Dim suc As String = myResMan.GetString(Me.GetType.Namespace & ".NotifyItem.Success")
            Dim alw As String = myResMan.GetString(Me.GetType.Namespace & ".NotifyItem.Always")

            Select Case notify.Timing
                Case NotificationTimings.Error
                    Return err
                Case NotificationTimings.Success
                    Return suc
                Case NotificationTimings.Always
                    Return alw
            End Select

            ' Any Timing other than Error, Success or Always yields Nothing, so callers must
            ' handle a missing text.
            Return Nothing
        End Function


    End Class
End Namespace
