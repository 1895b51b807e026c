Namespace View.ApplicationSetting.NotifySetting
Public Class PrintNotificationPanel

    Private Const NOTIFICATION_PRINT_EVENT As String = "PrintNotification"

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
    End Sub

    Private Sub rdoPort_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoPort_Acs.CheckedChanged
        ' Port and Queue share one container, so this one handler also covers Queue being picked:
        ' Port unchecked means Queue is checked.
        If Me.rdoPort_Acs.Checked Then
            txtPort_No.Enabled = True
            lblPort.Enabled = True
            txtQue_No.Enabled = False
        Else
            txtPort_No.Enabled = False
            lblPort.Enabled = False
            txtQue_No.Enabled = True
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
