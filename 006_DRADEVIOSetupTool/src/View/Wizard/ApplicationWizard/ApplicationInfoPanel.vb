Option Strict On
Option Explicit On

Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications

Namespace View.Wizard.ApplicationWizard
Partial Public Class ApplicationInfoPanel

    ''' <summary>
    ''' InitializeComponent must run before the handlers are attached, because the Load and Paint
    ''' handlers read controls that the designer code creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        AddHandler Me.Load, AddressOf ApplicationInfoPanel_Load
        AddHandler pnlFill_No.Paint, AddressOf pnlFill_No_Paint

    End Sub

    ''' <summary>
    ''' アプリケーション名、インデックス、サーバの一覧を表示する
    ''' </summary>
    Private Sub ApplicationInfoPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The text box is set up with the same StringTypeValidation that CanMoveNext later checks
        ' the name against, so the limit shown and the limit enforced come from one rule.
        myOwner.InitStringTypeTextBox(lblAppName_Acs, txtAppName_No, lblMaxStr, getNameValidation())
        txtAppName_No.Text = app.Name
        ' ApplicationIndex is zero-based but is shown one-based with two digits: index 0 displays
        ' "01" and index 9 displays "10".
        txtAppIndex_No.Text = (indexPack.ApplicationIndex + 1).ToString("00")

        cmbServer_No.Items.Clear()
        For i As Integer = 0 To myServerList.Count - 1
            cmbServer_No.Items.Add(myServerList(i).ServerName)
            ' A server is selected when its Address equals the application's current server
            ' address. Because the loop keeps going after a match, the last matching entry wins if
            ' several match.
            If Not app.ServerSetting Is Nothing AndAlso myServerList(i).Address.Equals(app.ServerSetting.Address) Then
                cmbServer_No.SelectedIndex = i
            End If
        Next
        ' If nothing matched, or the application has no server yet, the first server is selected.
        ' An empty list stays unselected at -1.
        If cmbServer_No.SelectedIndex < 0 AndAlso cmbServer_No.Items.Count > 0 Then
            cmbServer_No.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' 見出し（アプリ情報、サーバ）の下に区切り線を引く
    ''' </summary>
    Private Sub pnlFill_No_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        For Each lbl As Label In New Label() {lblAppInfo, lblServer_Acs}
            ' A line is drawn 2 pixels below each heading. It runs from the label's left edge to
            ' the panel width minus that same left offset, so the margins are equal on both sides.
            e.Graphics.DrawLine(SystemPens.ControlDark, lbl.Left, lbl.Bottom + 2, pnlFill_No.Width - lbl.Left, lbl.Bottom + 2)
        Next
    End Sub

    ''' <summary>
    ''' アプリケーション名の入力規則（アプリケーション設定画面のアプリ名と同じ）
    ''' </summary>
    Private Function getNameValidation() As Validation.StringTypeValidation
        ' The rule is looked up by the application-setting screen's text box path, so both screens
        ' limit application names in the same way.
        Return SetupToolShared.DefineList.GetStringTypeValidation("DRADEVIO.SetupTool.View.ApplicationSetting.ApplicactionRootPanel.txtAppliName_No")
    End Function

    ''' <summary>
    ''' アプリケーション名が空、または長すぎる場合は次へ進めない。進める場合は名前とサーバを確定する
    ''' </summary>
    Public Overrides Function CanMoveNext() As Wizard.CanMoveResult
        Dim result As New Wizard.CanMoveResult
        Dim vali As Validation.StringTypeValidation = getNameValidation()

        ' The empty check comes first. The length check measures Shift-JIS bytes, not characters,
        ' so MaxByteLength is compared against a byte count.
        If txtAppName_No.Text.Length = 0 Then
            result.CanMoveNext = False
            result.ErrorMessageId = "Error.RequiredInput"
        ElseIf vali.MaxByteLength < DRADEVIO.Framework.Utilities.StringUtils.GetShiftJisByteLength(txtAppName_No.Text) Then
            result.CanMoveNext = False
            result.ErrorMessageId = "Warning.StringLengthOver"
        Else
            ' The application is changed only when validation passes. A blocked result leaves its
            ' name and server as they were.
            app.Name = txtAppName_No.Text
            If cmbServer_No.SelectedIndex >= 0 Then
                ' A Clone of the chosen list entry is stored, rather than the list entry itself.
                app.ServerSetting = DirectCast(myServerList(cmbServer_No.SelectedIndex).Clone(), FtpServerSetting)
            Else
                ' This branch is reached only when the server list is empty, because Load selects
                ' index 0 whenever entries exist.
                app.ServerSetting = DefaultServerSetting()
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Builds the server setting used when there is no server to choose from.
    ''' </summary>
    Private Function DefaultServerSetting() As FtpServerSetting

        Dim ftpInfo As FtpServerSetting = New FtpServerSetting()

        ' Port 21 is the standard FTP control port; every other setting keeps its constructor
        ' default.
        ftpInfo.Port = 21

        Return ftpInfo

    End Function

End Class
End Namespace
