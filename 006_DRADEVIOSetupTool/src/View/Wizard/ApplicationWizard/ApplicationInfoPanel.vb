Option Strict On
Option Explicit On

Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications

Namespace View.Wizard.ApplicationWizard
Partial Public Class ApplicationInfoPanel

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Function DefaultServerSetting() As FtpServerSetting

        Dim ftpInfo As FtpServerSetting = New FtpServerSetting()

        ' Port 21 is the standard FTP control port; every other setting keeps its constructor
        ' default.
        ftpInfo.Port = 21

        Return ftpInfo

    End Function

End Class
End Namespace
