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


        Private Sub EmailNotificationPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim notify As RightFaxNotification.EmailNotification
            '一覧の中のEメール通知
            For i As Integer = 0 To myNotifyList.Count - 1
                If myNotifyList(i).GetType().Name.Equals(NOTIFICATION_EMAIL_EVENT) Then
                    index = i
                End If
            Next
            notify = CType(myNotifyList(index), RightFaxNotification.EmailNotification)

            myOwner.InitStringTypeTextBox(lblAddress_Acs, txtAddress_No, Nothing, getStringValidation(txtAddress_No))
            chkEmail_Acs.Checked = notify.Enabled
            txtAddress_No.Text = notify.ToAddress
            Select Case notify.Timing
                Case RightFaxNotification.NotificationTimings.Successful
                    rdoEmailSuccess_Acs.Checked = True
                Case RightFaxNotification.NotificationTimings.Always
                    rdoEmailAlways_Acs.Checked = True
                Case Else
                    rdoEmailError_Acs.Checked = True
            End Select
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
            Dim hasError As Boolean = False
            With CType(notifyList(index), RightFaxNotification.EmailNotification)
                .Enabled = chkEmail_Acs.Checked
                .ToAddress = txtAddress_No.Text
                If rdoEmailSuccess_Acs.Checked Then
                    .Timing = RightFaxNotification.NotificationTimings.Successful
                ElseIf rdoEmailAlways_Acs.Checked Then
                    .Timing = RightFaxNotification.NotificationTimings.Always
                Else
                    .Timing = RightFaxNotification.NotificationTimings.ErrorOnly
                End If
                If .Enabled Then
                    hasError = myOwner.HasStringTypeError(txtAddress_No, getStringValidation(txtAddress_No), True)
                End If
                If hasError Then
                    .DataStatus = DRADEVIO.Framework.Devices.ApplicationData.DataStatusTypes.invalid
                ElseIf .DataStatus = DRADEVIO.Framework.Devices.ApplicationData.DataStatusTypes.invalid Then
                    .DataStatus = DRADEVIO.Framework.Devices.ApplicationData.DataStatusTypes.crean
                End If
            End With
        End Sub

    End Class
End Namespace
