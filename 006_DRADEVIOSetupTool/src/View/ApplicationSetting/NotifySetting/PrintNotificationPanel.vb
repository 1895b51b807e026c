Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications.RightFaxNotification
Namespace View.ApplicationSetting.NotifySetting
''' <summary>
''' Edits the print notification entry of a shared notification list. On load it finds the entry by
''' its event key, sets up validation on the port and queue text boxes, and copies the entry's
''' enabled flag, port-or-queue choice, parameter and timing into the controls. setEditNotifyData
''' later writes the controls back into the entry at the index found on load, so Load must run
''' first. The enabled check box and the port radio button together decide which input fields can be
''' edited.
''' </summary>
Public Class PrintNotificationPanel

    Private Const NOTIFICATION_PRINT_EVENT As String = "PrintNotification"

    ''' <summary>
    ''' Position of the print entry, found in Load and reused by setEditNotifyData on the list it is
    ''' given; it stays 0 until Load runs.
    ''' </summary>
    Dim index As Integer = 0

    'Constructor
    Public Sub New()
        '- call default Constructor of base Control
        MyBase.New()
        InitializeComponent()
        myUsedResource = True
        '- constructor processing for concrete class
    End Sub


    Private Sub PrintNotificationPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim notify As PrintNotification
        '一覧の中の印刷通知
        index = getNotifyIndex(NOTIFICATION_PRINT_EVENT)
        ' The cast assumes the entry at that position is a PrintNotification; any other type
        ' throws InvalidCastException.
        notify = CType(myNotifyList(index), PrintNotification)

        myOwner.InitStringTypeTextBox(Nothing, txtQue_No, Nothing, getStringValidation(txtQue_No))
        myOwner.InitNumberTypeTextBox(Nothing, txtPort_No, lblPort, getNumberValidation(txtPort_No))

        chkPrint_Acs.Checked = notify.Enabled
        rdoPort_Acs.Checked = notify.UsePort
        ' Queue is set to the opposite of Port, so exactly one of the two radio buttons is
        ' checked.
        rdoQue_Acs.Checked = Not notify.UsePort
        If notify.UsePort Then
            ' Parameter holds either the port number or the queue name, so only the matching text
            ' box is filled.
            txtPort_No.Text = notify.Parameter
        Else
            txtQue_No.Text = notify.Parameter
        End If
        showTiming(notify.Timing, rdoPrintSuccess_Acs, rdoPrintAlways_Acs, rdoPrintError_Acs)
        ' Runs after the values are loaded, so the field states match the loaded Port/Queue
        ' choice.
        EnableOrDiaableControls(chkPrint_Acs.Checked)
    End Sub

    ''' <summary>
    ''' 入力内容を印刷通知へ確定する。有効な通知は Define.xml の規則で調べる
    ''' </summary>
    Protected Overrides Sub setEditNotifyData(ByVal notifyList As NotificationInformationList)
        Dim notify As PrintNotification = CType(notifyList(index), PrintNotification)
        Dim hasError As Boolean = False
        With notify
            .Enabled = chkPrint_Acs.Checked
            .UsePort = rdoPort_Acs.Checked
            ' Only the selected field's text is saved; the other field's text is dropped.
            If .UsePort Then
                .Parameter = txtPort_No.Text
            Else
                .Parameter = txtQue_No.Text
            End If
            .Timing = getTiming(rdoPrintSuccess_Acs, rdoPrintAlways_Acs)
            ' Validation runs only for an enabled entry, so a disabled entry with bad text reports
            ' no error.
            If .Enabled Then
                If .UsePort Then
                    hasError = myOwner.HasNumberTypeError(txtPort_No, getNumberValidation(txtPort_No), True)
                Else
                    hasError = myOwner.HasStringTypeError(txtQue_No, getStringValidation(txtQue_No), True)
                End If
            End If
        End With
        setNotifyDataStatus(notify, hasError)
    End Sub

    Private Sub rdoPort_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoPort_Acs.CheckedChanged
        ' Port and Queue share one container, so this one handler also covers Queue being picked:
        ' Port unchecked means Queue is checked.
        If Me.rdoPort_Acs.Checked Then
            ' A field is editable only when its option is selected and the notification is
            ' enabled.
            txtPort_No.Enabled = Me.chkPrint_Acs.Checked
            lblPort.Enabled = Me.chkPrint_Acs.Checked
            txtQue_No.Enabled = False
        Else
            txtPort_No.Enabled = False
            lblPort.Enabled = False
            txtQue_No.Enabled = Me.chkPrint_Acs.Checked
        End If
    End Sub

    Private Sub chkPrint_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrint_Acs.CheckedChanged
        EnableOrDiaableControls(chkPrint_Acs.Checked)
    End Sub


    ''' <summary>
    ''' When enabling, the port selection decides which text field is on; disabling turns every
    ''' field off.
    ''' </summary>
    Private Sub EnableOrDiaableControls(ByVal enabled As Boolean)

        Me.grpPrint.Enabled = enabled
        Me.rdoPort_Acs.Enabled = enabled
        Me.rdoQue_Acs.Enabled = enabled

        If enabled Then
            ' Reapply the Port/Queue choice, since disabling turned off both text boxes and the
            ' label.
            rdoPort_Acs_CheckedChanged(Me.rdoPort_Acs, New EventArgs())
        Else
            txtPort_No.Enabled = False
            txtQue_No.Enabled = False
            lblPort.Enabled = False
        End If

    End Sub


End Class
End Namespace
