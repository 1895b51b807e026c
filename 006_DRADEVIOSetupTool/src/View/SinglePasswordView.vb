' A modal password prompt. The caller sets Explanation and IsAdminPasswordForm before showing it,
' and the Load handler then hides the user-name box for the admin case. OK closes the dialog only
' when the password and its confirmation match, while Cancel always closes it. Afterwards the
' caller reads UserName, Password and IsSavePassword. isSave mirrors the save checkbox, so it
' reflects the last state the user left.
Namespace View
Public Class SinglePasswordView
    Inherits BaseForm

    ''' <summary>
    ''' Read only once, in initialSetting during Load, so IsAdminPasswordForm must be set before the
    ''' form is shown; changing it later does not re-hide or re-show the name box.
    ''' </summary>
    Private isAdmin As Boolean = False
    Private devinf As Device.DeviceId
    Private isSave As Boolean = False

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'Windows フォーム デザイナでの InitializeComponent() 呼び出しの後で初期化処理を追加してください。

        AddHandler lklHelp.LinkClicked, AddressOf lklHelp_LinkClicked
        ' These handlers are attached here rather than with Handles clauses, so each one runs once
        ' per click only as long as the same method is not also wired in the designer.
        AddHandler btnOk_Acs.Click, AddressOf btnOk_Click
        AddHandler chkSavePass_Acs.CheckedChanged, AddressOf chkSavePass_CheckedChanged
    End Sub

#End Region

    Private Sub SinglePasswordView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialSetting()
    End Sub

    Private Sub applicationIdle(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel_Acs.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Text shown at the top of the dialog (which password is asked for).
    ''' </summary>
    Public Property Explanation() As String
        Get
            Return Me.lblExclamation_No.Text
        End Get
        Set(ByVal Value As String)
            Me.lblExclamation_No.Text = Value
        End Set
    End Property

    Public ReadOnly Property UserName() As String
        Get
            Return Me.txtName_No.Text
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            Return Me.txtPassword_No.Text
        End Get
    End Property

    Public ReadOnly Property IsSavePassword() As Boolean
        Get
            Return Me.isSave
        End Get
    End Property

    ''' <summary>
    ''' The admin password has no user name, so the name box is shown for the OpenAPI password only.
    ''' </summary>
    Private Sub initialSetting()
        Me.lblName_Acs.Visible = Not Me.isAdmin
        Me.txtName_No.Visible = Not Me.isAdmin
        ' Seeded from the checkbox's initial state, so IsSavePassword is correct even if the user
        ' never toggles the box.
        Me.isSave = Me.chkSavePass_Acs.Checked
    End Sub

    Private Sub lklHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.showHelp(Me.HelpProvider1)
    End Sub

    ''' <summary>
    ''' The password and its confirmation must match before the dialog closes with OK.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' String.Equals is an ordinal, case-sensitive comparison. On a mismatch DialogResult is
        ' left unset, so the dialog stays open with focus on the confirmation box for retyping.
        If Not Me.txtPassword_No.Text.Equals(Me.txtPassCheck_No.Text) Then
            ShowErrorMessage("Error.Password", "")
            Me.txtPassCheck_No.Focus()
            Return
        End If
        ' Assigning DialogResult on a modal form closes it and makes ShowDialog return OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub chkSavePass_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.isSave = Me.chkSavePass_Acs.Checked
    End Sub

    Public Property IsAdminPasswordForm() As Boolean
        Get
            Return Me.isAdmin
        End Get
        Set(ByVal Value As Boolean)
            Me.isAdmin = Value
        End Set
    End Property

    Private Sub myDestructor()
    End Sub
End Class
End Namespace
