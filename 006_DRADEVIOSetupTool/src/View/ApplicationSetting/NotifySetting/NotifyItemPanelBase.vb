Imports DRADEVIO.Common.Windows.Forms
Imports DRADEVIO.Framework.Core
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.Devices.Address
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications.RightFaxNotification
Imports DRADEVIO.SetupTool.Model


Namespace View.ApplicationSetting.NotifySetting

    Public Class NotifyItemPanelBase
        Inherits SettingPanelBase

        'アプリケーション情報を保持する基本データ
        Protected myNotifyList As NotificationInformationList


        Public Property NotifySettingData() As NotificationInformationList
            Get
                ' Every read runs setEditNotifyData first, so overriding panels write their edits
                ' into the list before the caller gets it. Reading before setting passes Nothing.
                setEditNotifyData(myNotifyList)
                Return myNotifyList
            End Get
            Set(ByVal Value As NotificationInformationList)
                '自身の領域にコピーする
                myNotifyList = Value
            End Set
        End Property

        ''' <summary>
        ''' Does nothing here, so a panel that does not override it returns the list unchanged.
        ''' </summary>
        Protected Overridable Sub setEditNotifyData(ByVal notify As NotificationInformationList)
            'ReadOnlyﾊﾟﾈﾙからの場合ここで更新する
        End Sub


        Public Sub New()
            MyBase.New()

            'この呼び出しは Windows フォーム デザイナで必要です。
            InitializeComponent()

        End Sub

    End Class
End Namespace
