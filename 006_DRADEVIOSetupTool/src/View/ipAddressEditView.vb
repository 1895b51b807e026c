Namespace View

Partial Public Class IpAddressEditView
    Inherits BaseForm

#Region "  Var  "

    Private range As Framework.Network.IpAddressRange

#End Region

    ''' <summary>
    ''' The constructor subscribes to Application.Idle, and only Dispose removes that handler.
    ''' Callers must dispose the dialog after ShowDialog, because closing a modal form does not
    ''' dispose it.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Call initialSetting()

        ' OK has no DialogResult of its own, so the dialog stays open unless this handler sets
        ' one. Enter also reaches it through AcceptButton.
        AddHandler btnOk_Acs.Click, AddressOf btnOk_Click
        AddHandler txtStartIp1_No.TextChanged, AddressOf txtStartIp1_TextChanged
        AddHandler txtStartIp2_No.TextChanged, AddressOf txtStartIp2_TextChanged

    End Sub

#Region " Events "

    ''' <summary>
    ''' Set IpAddressRange before showing the dialog; the fields are filled only once, here.
    ''' </summary>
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
