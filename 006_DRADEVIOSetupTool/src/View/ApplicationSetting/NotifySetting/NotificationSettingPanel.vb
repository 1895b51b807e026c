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
