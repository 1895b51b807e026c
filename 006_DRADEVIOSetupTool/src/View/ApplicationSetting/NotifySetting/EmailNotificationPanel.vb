Imports DRADEVIO.SetupTool.Utils
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications

Namespace View.ApplicationSetting.NotifySetting
    Partial Public Class EmailNotificationPanel
        Inherits NotifyItemPanelBase

        Private Const NOTIFICATION_EMAIL_EVENT As String = "EmailNotification"
        Private index As Integer = 0

        Public Sub New()
            InitializeComponent()
            myUsedResource = True
            AddHandler Load, AddressOf EmailNotificationPanel_Load
            ' Must follow InitializeComponent, since chkEmail_Acs is Nothing until then; the
            ' address and event controls start disabled.
            AddHandler chkEmail_Acs.CheckedChanged, AddressOf chkEmail_Acs_CheckedChanged
        End Sub

    End Class
End Namespace
