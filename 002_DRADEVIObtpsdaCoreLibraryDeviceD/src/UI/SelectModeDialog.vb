' Dialog letting the user choose a device search mode with radio buttons and reading it back
' through Mode, with shared UI setup on load and help raised from a link.
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel.CSnmpSettingManager
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.Utility.UIUtility

Namespace UI
Public Class SelectModeDialog

#Region "属性"
    Public ReadOnly Property Mode() As SearchModeEnum
        Get
            If (Me.rdoIpv4Broadcast.Checked = True) Then
                Return SearchModeEnum.Ipv4Broadcast
            ElseIf (Me.rdoIpv4Unicast.Checked = True) Then
                Return SearchModeEnum.Ipv4Unitcast
            Else
                ' Any state other than the two IPv4 buttons being checked, including none checked,
                ' yields Ipv6Multicast.
                Return SearchModeEnum.Ipv6Multicast
            End If
        End Get
    End Property
#End Region

#Region "イベントハンドラ"
#Region "フォームのLoad"
    Private Sub SelectModeDialog_Load1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)
    End Sub
#End Region

#Region "リンクラベルイベント"
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        ' Raises the form's standard HelpRequested event, passing the current cursor position.
        Me.OnHelpRequested(New HelpEventArgs(Control.MousePosition))
    End Sub
#End Region

#End Region
End Class
End Namespace
