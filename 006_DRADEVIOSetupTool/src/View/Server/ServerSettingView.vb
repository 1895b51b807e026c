' Dialog that shows one FTP server setting in its boxes and, on OK, checks the boxes against the
' Define.xml rules and writes them back into that setting. On Load, initPanel sets labels and
' limits; a new setting with port 21 is made unless edit mode was set, and setView fills the
' boxes. OK runs checkHasErrorParameter, then setEditData, then closes with DialogResult.OK. Any
' failed check leaves the dialog open. Callers set IsEditSetting and TargetServer before the form
' loads and read TargetServer after OK.
Imports System.Text.RegularExpressions
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Infrastructure

Namespace View.Server
Partial Public Class ServerSettingView

    ''' <summary>
    ''' The setting that is shown and written back. Load replaces it with a fresh one unless isEdit
    ''' is True, so a TargetServer given by the caller is kept only in edit mode.
    ''' </summary>
    Private server As FtpServerSetting
    Private isEdit As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ServerSettingView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.initPanel()

        ' In add mode any TargetServer given earlier is discarded. 21 is the standard FTP control
        ' port.
        If False = isEdit Then
            server = New FtpServerSetting()
            server.Port = 21
        End If
        Me.setView()
        ' 画面表示形状を決める
        Me.showDialogPosition()

    End Sub


    Private Sub btnClose_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_Acs.Click
        ' Setting DialogResult closes a modal dialog. setEditData is not run, so server keeps its
        ' values.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnOk_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk_Acs.Click
        ' On any failed check the dialog stays open with the bad box focused, and server is left
        ' unchanged.
        If Me.checkHasErrorParameter Then
            Return
        End If

        Me.setEditData()
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Function deleteNecessaryMark(ByVal str As String) As String
        If Regex.IsMatch(str, "\*:") Then
            Return Regex.Replace(str, "\*:", ":")
        End If
        Return str
    End Function


    ''' <summary>
    ''' Anonymous access needs no user and password, so their boxes are off while it is checked.
    ''' </summary>
    Private Sub chkAnonymous_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAnonymous_Acs.CheckedChanged
        Me.txtFtpUserId_No.Enabled = Not Me.chkAnonymous_Acs.Checked
        Me.txtFtpPassword_No.Enabled = Not Me.chkAnonymous_Acs.Checked
    End Sub

    Private Sub lklHelp_Acs_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lklHelp_Acs.LinkClicked
        Me.showHelp(Me.HelpProvider1)
    End Sub

    ''' <summary>
    ''' Labels, box lengths and the port range label from the Define.xml rules of this form's boxes.
    ''' </summary>
    Private Sub initPanel()
        With SetupToolShared.DefineList
            Me.InitStringTypeTextBox(Me.lblIpAddress_Acs, Me.txtIpAddress_No, Nothing, .GetStringTypeValidation(getDefineId(Me.txtIpAddress_No)))
            Me.InitStringTypeTextBox(Me.lblFtpFilePath_Acs, Me.txtFtpFilePath_No, Nothing, .GetStringTypeValidation(getDefineId(Me.txtFtpFilePath_No)))
            Me.InitStringTypeTextBox(Me.lblFtpUserId_Acs, Me.txtFtpUserId_No, Nothing, .GetStringTypeValidation(getDefineId(Me.txtFtpUserId_No)))
            Me.InitStringTypeTextBox(Me.lblFtpPassword_Acs, Me.txtFtpPassword_No, Nothing, .GetStringTypeValidation(getDefineId(Me.txtFtpPassword_No)))
            ' Port is the only number-typed box. The string boxes pass Nothing for the range
            ' label.
            Me.InitNumberTypeTextBox(Me.lblFtpPortNumber_Acs, Me.txtFtpPortNumber_No, Me.lblLimitNumber, .GetNumberTypeValidation(getDefineId(Me.txtFtpPortNumber_No)))
        End With
    End Sub

    ''' <summary>Define.xml id of a box, e.g. "DRADEVIO.SetupTool.View.Server.ServerSettingView.txtIpAddress_No".</summary>
    Private Function getDefineId(ByVal ctrl As Control) As String
        Return Me.myRootNameSpace & "." & Me.Name & "." & ctrl.Name
    End Function

    Private Sub setView()
        With Me.server
            Me.txtServerName_No.Text = .ServerName
            Me.txtIpAddress_No.Text = .Address
            Me.txtFtpFilePath_No.Text = .DataTxAddress
            Me.txtFtpUserId_No.Text = .LoginId
            Me.txtFtpPassword_No.Text = .LoginPassword
            Me.txtFtpPortNumber_No.Text = .Port.ToString()
            ' Setting Checked raises chkAnonymous_Acs_CheckedChanged when the value changes, which
            ' enables or disables the user and password boxes to match.
            Me.chkAnonymous_Acs.Checked = .AnonymouseAccess
            Me.chkProxy_Acs.Checked = .UseProxy
            Me.chkPasvMode_Acs.Checked = .IsPassiveMode
        End With
    End Sub

    ''' <summary>
    ''' True at the first box that breaks its Define.xml rule; its message is shown and it gets the
    ''' focus. User and password are not checked for anonymous access.
    ''' </summary>
    Private Function checkHasErrorParameter() As Boolean
        With SetupToolShared.DefineList
            If Me.HasStringTypeError(Me.txtIpAddress_No, .GetStringTypeValidation(getDefineId(Me.txtIpAddress_No)), True) Then Return True
            If Me.HasStringTypeError(Me.txtFtpFilePath_No, .GetStringTypeValidation(getDefineId(Me.txtFtpFilePath_No)), True) Then Return True
            ' Anonymous mode skips checking user and password, but setEditData still saves
            ' whatever they hold.
            If Not Me.chkAnonymous_Acs.Checked Then
                If Me.HasStringTypeError(Me.txtFtpUserId_No, .GetStringTypeValidation(getDefineId(Me.txtFtpUserId_No)), True) Then Return True
                If Me.HasStringTypeError(Me.txtFtpPassword_No, .GetStringTypeValidation(getDefineId(Me.txtFtpPassword_No)), True) Then Return True
            End If
            If Me.HasNumberTypeError(Me.txtFtpPortNumber_No, .GetNumberTypeValidation(getDefineId(Me.txtFtpPortNumber_No)), True) Then Return True
        End With
        Return False
    End Function

    Private Sub setEditData()
        With Me.server
            .ServerName = Me.txtServerName_No.Text
            .Address = Me.txtIpAddress_No.Text
            .DataTxAddress = Me.txtFtpFilePath_No.Text
            .LoginId = Me.txtFtpUserId_No.Text
            .LoginPassword = Me.txtFtpPassword_No.Text
            ' CLng runs only after checkHasErrorParameter returned False, and that includes the
            ' number check on the port box.
            .Port = CLng(Me.txtFtpPortNumber_No.Text)
            .AnonymouseAccess = Me.chkAnonymous_Acs.Checked
            .UseProxy = Me.chkProxy_Acs.Checked
            .IsPassiveMode = Me.chkPasvMode_Acs.Checked
        End With
    End Sub

    ''' <summary>
    ''' Must be set True before the form loads for TargetServer to be edited rather than replaced.
    ''' </summary>
    Public Property IsEditSetting() As Boolean
        Get
            Return Me.isEdit
        End Get
        Set(ByVal value As Boolean)
            Me.isEdit = value
        End Set
    End Property

    ''' <summary>
    ''' Read after DialogResult.OK to get the entered setting. In add mode this is the object made
    ''' at Load.
    ''' </summary>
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
