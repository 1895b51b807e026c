Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.SetupTool.Device.Applications
Imports System.Text.RegularExpressions
Imports DRADEVIO.Framework.Utilities

Namespace View.ApplicationSetting
Partial Public Class ServerSettingPanel
    Inherits SettingPanelBase
    ''' <summary>
    ''' Holds either the application's own server setting or one picked in the server selection
    ''' dialog; setEditAppData compares it by reference to tell the two apart.
    ''' </summary>
    Private server As FtpServerSetting

    Public Sub New()
        InitializeComponent()
        ' Load, CheckedChanged and Tick are wired here by hand, while the select button uses a
        ' Handles clause.
        AddHandler Load, AddressOf ServerSettingPanel_Load
        AddHandler chkAnonymous_Acs.CheckedChanged, AddressOf chkAnonymous_Acs_CheckedChanged
        AddHandler timerFocus.Tick, AddressOf timerFocus_Tick
    End Sub

    ''' <summary>
    ''' Only an OK result replaces server and redraws the panel; Cancel keeps the previous
    ''' selection. The Finally block disposes the dialog even when setView throws.
    ''' </summary>
    Private Sub btnSelect_AcsD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect_AcsD.Click
        ' The dialog gets this panel's resource manager and server list, so the choices it offers
        ' come from the same list that setEditAppData avoids changing.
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

    ''' <summary>必須マーク付きのアカウント・パスワードのラベル</summary>
    Private userIdLabel As String
    Private passwordLabel As String

    ''' <summary>
    ''' 入力規則を設定し、アプリケーションのサーバを表示する
    ''' </summary>
    Private Sub ServerSettingPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' At first this is the very object stored in EditAppData, so a later setEditAppData writes
        ' into it directly without cloning.
        server = CType(myAppPck.EditAppData.ServerSetting, FtpServerSetting)

        myOwner.InitStringTypeTextBox(lblIpAddress_Acs, txtIpAddress_No, Nothing, getStringValidation(txtIpAddress_No))
        myOwner.InitStringTypeTextBox(lblFtpFilePath_Acs, txtFtpFilePath_No, Nothing, getStringValidation(txtFtpFilePath_No))
        myOwner.InitStringTypeTextBox(lblFtpUserId_Acs, txtFtpUserId_No, Nothing, getStringValidation(txtFtpUserId_No))
        myOwner.InitStringTypeTextBox(lblFtpPassword_Acs, txtFtpPassword_No, Nothing, getStringValidation(txtFtpPassword_No))
        ' Only the port box is set up as a number field, with lblLimitNumber passed as its extra
        ' label; the four text boxes pass Nothing there.
        myOwner.InitNumberTypeTextBox(lblFtpPortNumber_Acs, txtFtpPortNumber_No, lblLimitNumber, getNumberValidation(txtFtpPortNumber_No))
        ' The label texts are stored after the Init calls and before setView runs, so unchecking
        ' anonymous can later restore exactly these texts.
        userIdLabel = lblFtpUserId_Acs.Text
        passwordLabel = lblFtpPassword_Acs.Text

        setView()
        ' Focus moves to the address box on the timer's first tick instead of here in Load.
        timerFocus.Enabled = True
    End Sub

    ''' <summary>
    ''' アノニマスではアカウントとパスワードを入力しない（必須マークも外す）
    ''' </summary>
    Private Sub chkAnonymous_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim anonymous As Boolean = chkAnonymous_Acs.Checked
        txtFtpUserId_No.Enabled = Not anonymous
        txtFtpPassword_No.Enabled = Not anonymous
        If anonymous Then
            lblFtpUserId_Acs.Text = deleteNecessaryMark(userIdLabel)
            lblFtpPassword_Acs.Text = deleteNecessaryMark(passwordLabel)
        Else
            lblFtpUserId_Acs.Text = userIdLabel
            lblFtpPassword_Acs.Text = passwordLabel
        End If
    End Sub

    Private Sub timerFocus_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Turning the timer off first makes the tick a one-shot, so focus is not pulled back on
        ' later ticks.
        timerFocus.Enabled = False
        txtIpAddress_No.Focus()
    End Sub

    ''' <summary>
    ''' サーバの設定内容を表示する
    ''' </summary>
    Private Sub setView()
        With server
            txtIpAddress_No.Text = .Address
            txtFtpFilePath_No.Text = .DataTxAddress
            txtFtpUserId_No.Text = .LoginId
            txtFtpPassword_No.Text = .LoginPassword
            txtFtpPortNumber_No.Text = .Port.ToString()
            chkProxy_Acs.Checked = .UseProxy
            chkPasvMode_Acs.Checked = .IsPassiveMode
            chkAnonymous_Acs.Checked = .AnonymouseAccess
        End With
        ' Setting Checked raises CheckedChanged only when the value changes, so this direct call
        ' keeps the enabled state and the labels in step even when the checkbox already held the
        ' same value.
        chkAnonymous_Acs_CheckedChanged(chkAnonymous_Acs, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' 入力内容をサーバ設定へ確定する。Define.xml の規則に反する項目があればエラーとする
    ''' </summary>
    Public Overrides Sub setEditAppData()
        Dim hasError As Boolean
        'サーバ一覧から選択したサーバは一覧と共有しない
        If Not server Is myAppPck.EditAppData.ServerSetting Then
            ' The clone is made before any field is written, so the list entry stays as it was;
            ' once the clone is stored below, later calls see the same reference and do not clone
            ' again.
            server = CType(server.Clone, FtpServerSetting)
        End If
        With server
            .Address = txtIpAddress_No.Text
            .DataTxAddress = txtFtpFilePath_No.Text
            .AnonymouseAccess = chkAnonymous_Acs.Checked
            .LoginId = txtFtpUserId_No.Text
            .LoginPassword = txtFtpPassword_No.Text
            ' Only digit strings shorter than 10 characters are converted. For example, "21" sets
            ' Port to 21, while "" or "2a" leaves the previous Port unchanged, and the validation
            ' below then reports the field.
            If StringUtils.IsNumberOnly(txtFtpPortNumber_No.Text) AndAlso txtFtpPortNumber_No.Text.Length < 10 Then
                .Port = CLng(txtFtpPortNumber_No.Text)
            End If
            .UseProxy = chkProxy_Acs.Checked
            .IsPassiveMode = chkPasvMode_Acs.Checked
        End With
        ' The setting is stored before validation, so values that fail the checks are still kept,
        ' and the error is reported only through setItemDataStatus.
        myAppPck.EditAppData.ServerSetting = server

        ' OrElse stops at the first failing field, so later fields are not checked on that call;
        ' when anonymous is checked, the user ID and password checks are skipped.
        hasError = myOwner.HasStringTypeError(txtIpAddress_No, getStringValidation(txtIpAddress_No), True) _
            OrElse myOwner.HasStringTypeError(txtFtpFilePath_No, getStringValidation(txtFtpFilePath_No), True) _
            OrElse (Not chkAnonymous_Acs.Checked AndAlso myOwner.HasStringTypeError(txtFtpUserId_No, getStringValidation(txtFtpUserId_No), True)) _
            OrElse (Not chkAnonymous_Acs.Checked AndAlso myOwner.HasStringTypeError(txtFtpPassword_No, getStringValidation(txtFtpPassword_No), True)) _
            OrElse myOwner.HasNumberTypeError(txtFtpPortNumber_No, getNumberValidation(txtFtpPortNumber_No), True)
        setItemDataStatus(server, hasError)
    End Sub
End Class
End Namespace
