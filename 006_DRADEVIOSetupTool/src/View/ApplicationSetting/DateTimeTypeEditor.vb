Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications

Namespace View.ApplicationSetting
Partial Public Class DateTimeTypeEditor
    Inherits SettingPanelBase

    Private scrn As SetupChildScreen
    Private typeItem As DateTimeTypeItem
    Private index As Integer = 0

    Public Sub New()
        InitializeComponent()
        ' Handlers are attached only after InitializeComponent, because the checkbox and timer are
        ' created there.
        AddHandler Me.Load, AddressOf DateTimeTypeEditor_Load
        AddHandler chkEnable_Acs.CheckedChanged, AddressOf chkEnable_Acs_CheckedChanged
        AddHandler timerFocus.Tick, AddressOf timerFocus_Tick
    End Sub
End Class
End Namespace
