Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.SetupTool.Device.Applications
Imports System.Text.RegularExpressions

Namespace View.ApplicationSetting
Partial Public Class ServerSettingPanel
    Inherits SettingPanelBase
    Private server As FtpServerSetting

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf ServerSettingPanel_Load
        AddHandler chkAnonymous_Acs.CheckedChanged, AddressOf chkAnonymous_Acs_CheckedChanged
        AddHandler timerFocus.Tick, AddressOf timerFocus_Tick
    End Sub

    ''' <summary>
    ''' Only an OK result replaces server and redraws the panel; Cancel keeps the previous
    ''' selection. The Finally block disposes the dialog even when setView throws.
    ''' </summary>
    Private Sub btnSelect_AcsD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect_AcsD.Click
        Dim ssv As New DRADEVIO.SetupTool.View.Server.ServerSelectView
        With ssv
            .ResourceManager = myResMan
            .ServerList = myServerList
        End With
        Try
            If ssv.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                server = ssv.GetTargetServer
                setView()
            End If
        Finally
            ssv.Dispose()
            ssv = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Example: "host*:21" becomes "host:21". Only the pair "*:" is replaced; a lone "*" is kept.
    ''' </summary>
    Private Function deleteNecessaryMark(ByVal str As String) As String
        '文字列中に”*:”が存在する場合削除する
        If System.Text.RegularExpressions.Regex.IsMatch(str, "\*:") Then
            Return System.Text.RegularExpressions.Regex.Replace(str, "\*:", ":")
        Else
            Return str
        End If
    End Function
End Class
End Namespace
