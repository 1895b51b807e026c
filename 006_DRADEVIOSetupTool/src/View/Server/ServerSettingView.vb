Imports System.Text.RegularExpressions
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Infrastructure

Namespace View.Server
Partial Public Class ServerSettingView

    Private server As FtpServerSetting
    Private isEdit As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ServerSettingView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.initPanel()

        ' IsEditSetting and TargetServer must be set before the form loads, or a new setting on
        ' port 21 replaces any assigned server.
        If False = isEdit Then
            server = New FtpServerSetting()
            server.Port = 21
        End If
        Me.setView()
        ' 画面表示形状を決める
        Me.showDialogPosition()

    End Sub


    Private Sub btnClose_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_Acs.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnOk_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk_Acs.Click
        ' On a validation error DialogResult stays unset, so the dialog remains open for
        ' correction.
        If Me.checkHasErrorParameter Then
            Return
        End If

        Me.setEditData()
        Me.DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Turns every "*:" into ":", e.g. "Port*:" becomes "Port:"; text without the mark is returned
    ''' unchanged.
    ''' </summary>
    Private Function deleteNecessaryMark(ByVal str As String) As String
        If Regex.IsMatch(str, "\*:") Then
            Return Regex.Replace(str, "\*:", ":")
        End If
        Return str
    End Function


    Public Property IsEditSetting() As Boolean
        Get
            Return Me.isEdit
        End Get
        Set(ByVal value As Boolean)
            Me.isEdit = value
        End Set
    End Property

    Public Property TargetServer() As FtpServerSetting
        Get
            Return Me.server
        End Get
        Set(ByVal value As FtpServerSetting)
            Me.server = value

        End Set
    End Property


End Class
End Namespace
