' Lets the user edit one DeviceId held in dev, which the caller must set through TargetDevice
' before the form loads, because Load copies its fields into the controls. The save-password check
' box and the connection test write into dev right away, and the detail settings dialog may
' replace dev. OK copies the registered name and password back and closes the dialog.
Imports DRADEVIO.SetupTool.Device
Namespace View.DeviceManagement
Public Class DeviceEditorView
    Private dev As DRADEVIO.SetupTool.Device.DeviceId

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf DeviceEditorView_Load
        AddHandler Me.Paint, AddressOf DeviceEditorView_Paint
        AddHandler btnOk_Acs.Click, AddressOf btnOk_Click
        AddHandler chkPassSave_Acs.CheckedChanged, AddressOf chkPassSave_CheckedChanged
        AddHandler btnConnect_Acs.Click, AddressOf btnConnect_Acs_Click
        AddHandler lklHelp_Acs.LinkClicked, AddressOf lklHelp_Acs_LinkClicked
    End Sub

    ''' <summary>
    ''' dev is reassigned only when the detail view returns OK. The view is disposed either way,
    ''' even if ShowDialog throws.
    ''' </summary>
    Private Sub btnDetailSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetailSetting_AcsD.Click
        Dim Detailview As DeviceDetailSettingView = New DeviceDetailSettingView
        Detailview.ResourceManager = myResMan
        Detailview.TargetDevice = dev

        Try
            If Detailview.ShowDialog(Me) = DialogResult.OK Then
                Me.dev = Detailview.TargetDevice
            End If

        Finally
            Detailview.Dispose()
            Detailview = Nothing
        End Try
    End Sub
    Public Property TargetDevice() As DRADEVIO.SetupTool.Device.DeviceId
        Get
            Return dev
        End Get
        Set(ByVal value As DRADEVIO.SetupTool.Device.DeviceId)
            dev = value
        End Set
    End Property

    Private Sub DeviceEditorView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        txtAddress_No.Text = dev.IpAddress
        txtModelName_No.Text = dev.ProductName
        txtRegiName_No.Text = dev.RegistName
        txtNickName_No.Text = dev.SysName
        txtPass_No.Text = dev.DeviceOperator.Password
        txtPassCheck_No.Text = dev.DeviceOperator.Password
        ' This assignment raises chkPassSave_CheckedChanged when the value changes, which just
        ' writes the same flag back to dev.
        chkPassSave_Acs.Checked = dev.IsDevicePasswordSave
    End Sub

    ''' <summary>
    ''' Etched lines set the device information off from the password part and the buttons.
    ''' </summary>
    Private Sub DeviceEditorView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The first line is at a fixed 164 pixels from the top and the second is 8 pixels above
        ' the OK button. Both are inset 4 pixels on each side.
        ControlPaint.DrawBorder3D(e.Graphics, 4, 164, Me.ClientSize.Width - 8, 2, Border3DStyle.Etched, Border3DSide.Top)
        ControlPaint.DrawBorder3D(e.Graphics, 4, btnOk_Acs.Top - 8, Me.ClientSize.Width - 8, 2, Border3DStyle.Etched, Border3DSide.Top)
    End Sub

    ''' <summary>
    ''' The admin password and its confirmation must match; the password is kept only when it is to
    ''' be saved.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' On a mismatch the method returns before DialogResult is set, so the dialog stays open.
        If Not txtPass_No.Text.Equals(txtPassCheck_No.Text) Then
            ShowErrorMessage("Error.Password", "")
            txtPassCheck_No.Focus()
            Return
        End If
        dev.RegistName = txtRegiName_No.Text
        If dev.IsDevicePasswordSave Then
            dev.DeviceOperator.Password = txtPass_No.Text
        Else
            dev.DeviceOperator.Password = ""
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub chkPassSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The flag reaches dev as soon as the box is toggled, and btnOk_Click reads it later.
        dev.IsDevicePasswordSave = chkPassSave_Acs.Checked
    End Sub

    ''' <summary>
    ''' Checks the connection with the admin password typed in the dialog.
    ''' </summary>
    Private Sub btnConnect_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The typed password is stored in dev even if it differs from the confirmation or OK is
        ' never pressed.
        dev.DeviceOperator.Password = txtPass_No.Text
        ShowConnectTestResult(dev)
    End Sub

    Private Sub lklHelp_Acs_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.showHelp(Me.HelpProvider1)
    End Sub

End Class
End Namespace
