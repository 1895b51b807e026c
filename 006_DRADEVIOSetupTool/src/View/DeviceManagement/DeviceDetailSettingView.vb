Namespace View.DeviceManagement
Partial Public Class DeviceDetailSettingView
    Inherits BaseForm
    Dim dev As SetupTool.Device.DeviceId

    Public Sub New()
        InitializeComponent()
        ' Handlers must be attached after InitializeComponent creates the controls. Cancel needs
        ' no handler, since its DialogResult setting ends the dialog.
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

End Class
End Namespace
