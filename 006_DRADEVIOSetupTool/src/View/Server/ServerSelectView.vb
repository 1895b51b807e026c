' Shows a list of FTP server settings and returns the one the user picks. On load it sizes the
' list and column, fills the rows and selects the first one. It then hooks Application.Idle so OK
' is enabled only while a row is selected. After OK, GetTargetServer reads the chosen setting.
Option Strict On
Option Explicit On

Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications

Namespace View.Server

Partial Public Class ServerSelectView
    Inherits ServerListViewBase

#Region "定数"
    ''' <summary>リスト幅</summary>
    Private Const SIZ_LIST_WIDTH As Integer = 583
    ''' <summary>リスト高さ</summary>
    Private Const SIZ_LIST_HEIGHT As Integer = 354
    ''' <summary>列幅</summary>
    Private Const SIZ_COLUM_WIDTH As Integer = 508
#End Region

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub ServerSelectView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'リストサイズ設定
        Me.lvwServerList_No.Size = New Size(SIZ_LIST_WIDTH, SIZ_LIST_HEIGHT)
        col1.Width = SIZ_COLUM_WIDTH
        setListViewColumnResource(Me.lvwServerList_No)
        '入力した内容をリストに反映
        setListView()
        ' Items(0) would throw on an empty list, so nothing is preselected then.
        If lvwServerList_No.Items.Count > 0 Then
            Me.lvwServerList_No.Items(0).Selected = True
        End If

        ' Idle fires each time the message queue empties, so OK keeps up with selection changes
        ' without per-event handlers.
        AddHandler Application.Idle, AddressOf myIdle
    End Sub

    Private Sub btnClose_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose_Acs.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOk_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk_Acs.Click
        ' Setting DialogResult on a modal form closes it with that result.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' OK needs a selected server.
    ''' </summary>
    Private Sub myIdle(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.btnOk_Acs.Enabled = (Me.lvwServerList_No.SelectedItems.Count > 0)
    End Sub

    Public ReadOnly Property GetTargetServer() As FtpServerSetting
        Get
            ' This throws when nothing is selected, so read it only after OK, which myIdle allows
            ' only with a selection.
            Return CType(Me.lvwServerList_No.SelectedItems(0).Tag, FtpServerSetting)
        End Get
    End Property
End Class
End Namespace
