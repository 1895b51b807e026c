' Edits the OpenAPI account and password of the device in TargetDevice through a dialog. Load
' fills the controls and isSave from the device, and the checkbox keeps isSave current. OK writes
' back only if both password boxes match, then closes with OK. TargetDevice must be set before the
' form loads.
Namespace View.DeviceManagement
Partial Public Class DeviceDetailSettingView
    Inherits BaseForm
    ''' <summary>
    ''' Backing field for TargetDevice; Load reads from it and OK writes into it.
    ''' </summary>
    Dim dev As SetupTool.Device.DeviceId

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf DeviceDetailSettingView_Load
        AddHandler Me.btnOk_Acs.Click, AddressOf btnOk_Click
        AddHandler Me.chkPassCheck_Acs.CheckedChanged, AddressOf chkPassCheck_CheckedChanged
        AddHandler Me.lklHelp_Acs.LinkClicked, AddressOf lklHelp_Acs_LinkClicked
    End Sub

#Region "プロパティ"
    ''' <summary>
    ''' 設定中のデバイスID
    ''' </summary>
    Public Property TargetDevice() As SetupTool.Device.DeviceId
        Get
            Return dev
        End Get
        Set(ByVal value As SetupTool.Device.DeviceId)
            dev = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' 保存するかどうか (applied to the device on OK only)
    ''' </summary>
    Private isSave As Boolean = False

    Private Sub DeviceDetailSettingView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        txtId_No.Text = dev.OpenApiSetting.Account
        txtPass_No.Text = dev.OpenApiSetting.Password
        ' The stored password also fills the confirmation box, so an unchanged dialog passes the
        ' match check.
        txtPassCheck_No.Text = dev.OpenApiSetting.Password
        chkPassCheck_Acs.Checked = dev.IsOpenApiPasswordSave
        ' isSave is set here as well, since CheckedChanged may not fire when the value does not
        ' change.
        isSave = dev.IsOpenApiPasswordSave
    End Sub

    ''' <summary>
    ''' The OpenAPI password and its confirmation must match; the password is kept only when it is
    ''' to be saved.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The comparison is case-sensitive: "Abc" against "abc" fails and nothing is written.
        If Not txtPass_No.Text.Equals(txtPassCheck_No.Text) Then
            ShowErrorMessage("Error.Password", "")
            txtPassCheck_No.Focus()
            Return
        End If
        dev.OpenApiSetting.Account = txtId_No.Text
        If isSave Then
            dev.OpenApiSetting.Password = txtPass_No.Text
        Else
            ' With saving off, the stored password is cleared but the account is still written.
            dev.OpenApiSetting.Password = ""
        End If
        dev.IsOpenApiPasswordSave = isSave
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub chkPassCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        isSave = chkPassCheck_Acs.Checked
    End Sub

    Private Sub lklHelp_Acs_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.showHelp(Me.HelpProvider1)
    End Sub

End Class
End Namespace
