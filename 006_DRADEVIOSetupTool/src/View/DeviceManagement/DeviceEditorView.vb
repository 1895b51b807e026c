Imports DRADEVIO.SetupTool.Device
Namespace View.DeviceManagement
Public Class DeviceEditorView
    Private dev As DRADEVIO.SetupTool.Device.DeviceId

    Public Sub New()
        InitializeComponent()
        ' Wired here, not by Handles; adding Handles too would run these twice.
        AddHandler Me.Load, AddressOf DeviceEditorView_Load
        AddHandler Me.Paint, AddressOf DeviceEditorView_Paint
        AddHandler btnOk_Acs.Click, AddressOf btnOk_Click
        AddHandler chkPassSave_Acs.CheckedChanged, AddressOf chkPassSave_CheckedChanged
        AddHandler btnConnect_Acs.Click, AddressOf btnConnect_Acs_Click
        AddHandler lklHelp_Acs.LinkClicked, AddressOf lklHelp_Acs_LinkClicked
    End Sub

    Private Sub btnDetailSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetailSetting_AcsD.Click
        Dim Detailview As DeviceDetailSettingView = New DeviceDetailSettingView
        Detailview.ResourceManager = myResMan
        Detailview.TargetDevice = dev

        Try
            ' dev is replaced only on OK; cancelling keeps the previous value.
            If Detailview.ShowDialog(Me) = DialogResult.OK Then
                Me.dev = Detailview.TargetDevice
            End If

        Finally
            ' ShowDialog forms are not disposed on close, so dispose here even if the dialog
            ' throws.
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

End Class
End Namespace
