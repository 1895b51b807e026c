' Edits the file-notification entry of a notification list. On load, the panel looks up the
' entry's index from its item string and shows the entry's enabled flag and timing in a checkbox
' and radio buttons. setEditNotifyData later writes these back to the entry at that same index, so
' Load must run before saving.
Imports DRADEVIO.Common.Windows.Forms
Imports DRADEVIO.Framework.Core
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.Devices.Address
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications.RightFaxNotification
Imports DRADEVIO.SetupTool.Model

Namespace View.ApplicationSetting.NotifySetting
    Partial Public Class FileNotificationPanel
        Inherits DRADEVIO.SetupTool.View.ApplicationSetting.NotifySetting.NotifyItemPanelBase

        'ファイル通知ItemString
        Private Const NOTIFICATION_FILE_EVENT As String = "FileNotification"

        '－－－－－－－－－－－－－変数系－－－－－－－－－－－－－－－－－－－

        Private index As Integer = 0

        Public Sub New()
            MyBase.New()

            'この呼び出しは Windows フォーム デザイナで必要です。
            InitializeComponent()
            '最後に、画面リソースというのを起動して下さい。
            myUsedResource = True
            ' Handlers are wired here instead of by the designer.
            AddHandler Load, AddressOf FileNotificationPanel_Load
            AddHandler chkFile_Acs.CheckedChanged, AddressOf chkFile_Acs_CheckedChanged
        End Sub


        Private Sub FileNotificationPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim notify As FileNotification
            '一覧の中のファイル通知
            index = getNotifyIndex(NOTIFICATION_FILE_EVENT)
            notify = myNotifyList(index)
            chkFile_Acs.Checked = notify.Enabled
            showTiming(notify.Timing, rdoFileSuccess_Acs, rdoFileAlways_Acs, rdoFileError_Acs)
            ' Needed because setting Checked to its current value raises no CheckedChanged event,
            ' so the group would otherwise keep its designer state.
            grpFile.Enabled = chkFile_Acs.Checked
        End Sub

        Private Sub chkFile_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' The timing options are editable only while file notification is enabled.
            grpFile.Enabled = chkFile_Acs.Checked
        End Sub

        ''' <summary>
        ''' 入力内容をファイル通知へ確定する
        ''' </summary>
        Protected Overrides Sub setEditNotifyData(ByVal notifyList As NotificationInformationList)
            ' Reuses the index found at load rather than searching the list again.
            With notifyList(index)
                .Enabled = chkFile_Acs.Checked
                .Timing = getTiming(rdoFileSuccess_Acs, rdoFileAlways_Acs)
            End With
        End Sub

    End Class
End Namespace
