Imports DRADEVIO.SetupTool.Utils
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications

Namespace View.ApplicationSetting.NotifySetting
    Partial Public Class EmailNotificationPanel
        Inherits NotifyItemPanelBase

        ''' <summary>
        ''' Key passed to getNotifyIndex to find the email entry in myNotifyList.
        ''' </summary>
        Private Const NOTIFICATION_EMAIL_EVENT As String = "EmailNotification"
        ''' <summary>
        ''' Found in the Load handler and reused by setEditNotifyData. If Load has not run, the
        ''' value stays 0.
        ''' </summary>
        Private index As Integer = 0

        Public Sub New()
            InitializeComponent()
            myUsedResource = True
            AddHandler Load, AddressOf EmailNotificationPanel_Load
            ' Must follow InitializeComponent, since chkEmail_Acs is Nothing until then; the
            ' address and event controls start disabled.
            AddHandler chkEmail_Acs.CheckedChanged, AddressOf chkEmail_Acs_CheckedChanged
        End Sub


        Private Sub EmailNotificationPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim notify As RightFaxNotification.EmailNotification
            '一覧の中のEメール通知
            index = getNotifyIndex(NOTIFICATION_EMAIL_EVENT)
            ' Throws if the entry at index is not an EmailNotification.
            notify = CType(myNotifyList(index), RightFaxNotification.EmailNotification)

            myOwner.InitStringTypeTextBox(lblAddress_Acs, txtAddress_No, Nothing, getStringValidation(txtAddress_No))
            chkEmail_Acs.Checked = notify.Enabled
            txtAddress_No.Text = notify.ToAddress
            showTiming(notify.Timing, rdoEmailSuccess_Acs, rdoEmailAlways_Acs, rdoEmailError_Acs)
            ' Called directly so the enabled state matches the loaded Checked value. Setting
            ' Checked to the value it already has raises no CheckedChanged event.
            chkEmail_Acs_CheckedChanged(chkEmail_Acs, EventArgs.Empty)
        End Sub

        Private Sub chkEmail_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            grpEmail.Enabled = chkEmail_Acs.Checked
            lblAddress_Acs.Enabled = chkEmail_Acs.Checked
            txtAddress_No.Enabled = chkEmail_Acs.Checked
        End Sub

        ''' <summary>
        ''' 入力内容をEメール通知へ確定する。有効な通知は Define.xml の規則で調べる
        ''' </summary>
        Protected Overrides Sub setEditNotifyData(ByVal notifyList As RightFaxNotification.NotificationInformationList)
            ' The index found in myNotifyList is applied to the list passed in, so both lists must
            ' keep the same order.
            Dim notify As RightFaxNotification.EmailNotification = CType(notifyList(index), RightFaxNotification.EmailNotification)
            Dim hasError As Boolean = False
            With notify
                .Enabled = chkEmail_Acs.Checked
                .ToAddress = txtAddress_No.Text
                ' Only the success and always buttons are passed. rdoEmailError_Acs is not read
                ' here.
                .Timing = getTiming(rdoEmailSuccess_Acs, rdoEmailAlways_Acs)
                ' The address is validated only when email is enabled, so a disabled entry is
                ' never flagged, even with a blank address.
                If .Enabled Then
                    hasError = myOwner.HasStringTypeError(txtAddress_No, getStringValidation(txtAddress_No), True)
                End If
            End With
            ' The values are written before validation, so an invalid address is still stored and
            ' is reported only through hasError.
            setNotifyDataStatus(notify, hasError)
        End Sub

    End Class
End Namespace
