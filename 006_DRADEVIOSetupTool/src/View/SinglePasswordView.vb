Namespace View
''' <summary>
''' Dialog asking for a user name and a password, with the password typed twice and an option to
''' save it.
''' </summary>
Public Class SinglePasswordView
    Inherits BaseForm

    Private isAdmin As Boolean = False
    Private devinf As Device.DeviceId

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'Windows フォーム デザイナでの InitializeComponent() 呼び出しの後で初期化処理を追加してください。

        AddHandler lklHelp.LinkClicked, AddressOf lklHelp_LinkClicked
        ' The OK button has no DialogResult of its own, so clicking it or pressing Enter does not
        ' close the form by itself.
        AddHandler btnOk_Acs.Click, AddressOf btnOk_Click
        AddHandler chkSavePass_Acs.CheckedChanged, AddressOf chkSavePass_CheckedChanged
    End Sub

#End Region

    Private Sub SinglePasswordView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialSetting()
    End Sub

    Private Sub applicationIdle(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' The Cancel button already carries DialogResult.Cancel, so Esc and a click both end in
    ''' Cancel.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel_Acs.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Public Property IsAdminPasswordForm() As Boolean
        Get
            Return Me.isAdmin
        End Get
        Set(ByVal Value As Boolean)
            Me.isAdmin = Value
        End Set
    End Property

    ''' <summary>
    ''' Called from Dispose only when disposing and components is not Nothing.
    ''' </summary>
    Private Sub myDestructor()
    End Sub
End Class
End Namespace
