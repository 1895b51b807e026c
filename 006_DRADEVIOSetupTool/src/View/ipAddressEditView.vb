' A dialog for editing a start and end IPv4 address, one octet per text box. The caller assigns
' IpAddressRange before showing it, Load spreads that range into the boxes, and OK rebuilds a new
' range from the boxes and replaces the stored one. The first two end octets are copied from the
' start boxes as they change. An Application.Idle handler keeps OK disabled until the required
' boxes are filled.
Namespace View

Partial Public Class IpAddressEditView
    Inherits BaseForm

#Region "  Var  "

    ''' <summary>
    ''' Range being edited: set through IpAddressRange, read on Load, and replaced only by a
    ''' successful OK.
    ''' </summary>
    Private range As Framework.Network.IpAddressRange

#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because the handlers below attach to controls it
    ''' creates.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Call initialSetting()

        AddHandler btnOk_Acs.Click, AddressOf btnOk_Click
        ' End octets 1 and 2 have no user-side handler; they are filled only by these two mirrors.
        AddHandler txtStartIp1_No.TextChanged, AddressOf txtStartIp1_TextChanged
        AddHandler txtStartIp2_No.TextChanged, AddressOf txtStartIp2_TextChanged

    End Sub

#Region " Events "

    Private Sub IpAddressEditView_Load(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) _
                                       Handles MyBase.Load

        '====================================================================
        'IPアドレスの範囲の値を画面に設定
        Call SetIpAddressRange()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles btnCancel_Acs.Click


        ' Cancel leaves range untouched, so the caller still sees what it passed in.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' 初期設定を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initialSetting()
        'Idleイベントハンドラとして関連付けを行う
        AddHandler Application.Idle, AddressOf applicationIdol
    End Sub

    ''' <summary>
    ''' IPアドレスの範囲を画面に設定する (start and end, one octet per box).
    ''' </summary>
    Private Sub SetIpAddressRange()
        ' With no range, the boxes stay empty and the idle check keeps OK disabled.
        If range Is Nothing Then
            Return
        End If
        Dim startIp() As String = range.StartAddress.Split("."c)
        Dim endIp() As String = range.EndAddress.Split("."c)
        If startIp.Length = 4 Then
            txtStartIp1_No.Text = startIp(0)
            txtStartIp2_No.Text = startIp(1)
            txtStartIp3_No.Text = startIp(2)
            txtStartIp4_No.Text = startIp(3)
        End If
        If endIp.Length = 4 Then
            txtEndIp3_No.Text = endIp(2)
            txtEndIp4_No.Text = endIp(3)
        End If
    End Sub

    ''' <summary>
    ''' The range is taken from the boxes; an octet that is not a number from 0 to 255 is refused.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim newRange As New Framework.Network.IpAddressRange
        Try
            ' A FormatException raised while assigning either address aborts OK with a warning and
            ' keeps the dialog open.
            newRange.StartAddress = String.Join(".", New String() {txtStartIp1_No.Text, txtStartIp2_No.Text, txtStartIp3_No.Text, txtStartIp4_No.Text})
            newRange.EndAddress = String.Join(".", New String() {txtEndIp1_No.Text, txtEndIp2_No.Text, txtEndIp3_No.Text, txtEndIp4_No.Text})
        Catch ex As FormatException
            ShowErrorMessage("Warning.ForbidChar", "")
            Return
        End Try
        ' The old Separator carries over; with no prior range, newRange keeps whatever Separator
        ' it was constructed with.
        If Not range Is Nothing Then
            newRange.Separator = range.Separator
        End If
        range = newRange
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' The end address lies in the same network: its first two octets follow the start address.
    ''' </summary>
    Private Sub txtStartIp1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtEndIp1_No.Text = txtStartIp1_No.Text
    End Sub

    Private Sub txtStartIp2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtEndIp2_No.Text = txtStartIp2_No.Text
    End Sub

    ''' <summary>
    ''' OK is enabled once every octet has been entered.
    ''' </summary>
    Private Sub applicationIdol(ByVal sender As Object, ByVal e As EventArgs)
        ' End octets 1 and 2 are not checked because they always mirror start octets 1 and 2.
        btnOk_Acs.Enabled = txtStartIp1_No.Text.Length > 0 AndAlso txtStartIp2_No.Text.Length > 0 AndAlso _
            txtStartIp3_No.Text.Length > 0 AndAlso txtStartIp4_No.Text.Length > 0 AndAlso _
            txtEndIp3_No.Text.Length > 0 AndAlso txtEndIp4_No.Text.Length > 0
    End Sub

#End Region

#Region "Property"

    Public Property IpAddressRange() As Framework.Network.IpAddressRange
        Get
            Return range
        End Get
        Set(ByVal value As Framework.Network.IpAddressRange)
            range = value
        End Set
    End Property

#End Region

    '================================================
    'デストラクタ扱い
    'Formが閉じられたのを検知して開放処理を行う
    '================================================
    Private Sub myDestructer()
        '===================================================
        'アイドルカウンタとの関連を解除
        'Formが閉じられたすぐは動作しない
        RemoveHandler Application.Idle, AddressOf applicationIdol
        '===================================================
    End Sub

End Class

End Namespace
