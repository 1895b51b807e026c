' This dialog edits one SNMP IPv4 broadcast setting, held in a Hashtable the caller passes in
' through SettingData, and it also gets the list of existing settings and a setting manager. On
' load, it fills six text boxes from that table. On OK, it validates each field in turn and stops
' at the first failure with a warning. It then builds a fresh table of the same mode and checks it
' against SettingDataList for duplicates. Only when every check passes are the box values written
' back into the caller's table and DialogResult set to OK. SettingData, SettingDataList and
' SettingManager should all be assigned before OK is pressed, since the OK path calls into each of
' them.
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.Utility

Namespace UI
Public Class V4BroadcastSettingDialog
    Inherits System.Windows.Forms.Form
    Implements ISnmpSettingDialog

#Region "Property"

    ''' <summary>Snmp設定</summary>
    ''' <remarks></remarks>
    Public Property SettingData() As System.Collections.Hashtable Implements ISnmpSettingDialog.SettingData
        Get
            ' The same table reference is returned, so the values written on OK are visible to
            ' whoever passed the table in.
            Return m_Setting
        End Get
        Set(ByVal Value As System.Collections.Hashtable)
            m_Setting = Value
        End Set
    End Property
    Private m_Setting As Hashtable

    ''' <summary>Snmp設定List</summary>
    ''' <remarks></remarks>
    Public Property SettingDataList() As System.Collections.ArrayList Implements ISnmpSettingDialog.SettingDataList
        Get
            Return m_SettingList
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            m_SettingList = Value
        End Set
    End Property
    Private m_SettingList As ArrayList

    Public Property SettingManager() As CSnmpSettingManager Implements ISnmpSettingDialog.SettingManager
        Get
            Return m_SettingManager
        End Get
        Set(ByVal Value As CSnmpSettingManager)
            m_SettingManager = Value
        End Set
    End Property
    Private m_SettingManager As CSnmpSettingManager

#End Region

#Region "Operater"

    ''' <summary>フォームロード時の処理</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub V4BroadcastSettingDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォームを初期化
        DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)
        'ラベルの初期化
        DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.Utility.UIUtility.CCommonUI.InitLabel(New Control() {lblIP, lblSubnet, lblPort, lblCommunity, _
                                                  lblDiscovery, lblContextName}, New Control() {lblIP, lblSubnet, lblPort})
        'UIデータの更新
        updateUI()
    End Sub

    ''' <summary>画面へ設定値の表示を行う。</summary>
    ''' <remarks></remarks>
    Private Sub updateUI()
        ' With no table assigned, the text boxes keep whatever the designer gave them.
        If m_Setting Is Nothing Then Exit Sub
        ' A key missing from the table yields empty text through getData, so a partly filled table
        ' still loads.
        txtIP.Text = getData("IpAddress")
        txtSubnet.Text = getData("SubnetMask")
        txtPort.Text = getData("Port")
        txtCommunity.Text = getData("CommunityName")
        txtUsername.Text = getData("DiscoveryUserName")
        txtContext.Text = getData("ContextName")
    End Sub

    ''' <summary>画面の内容を設定値へ格納する。</summary>
    ''' <param name="target">更新対象のSnmp設定</param>
    ''' <remarks></remarks>
    Private Sub updateData(ByVal target As Hashtable)
        ' Each key is added or overwritten with the raw text, so every value, Port included, is
        ' stored as a String whatever type it had before.
        target.Item("IpAddress") = txtIP.Text
        target.Item("SubnetMask") = txtSubnet.Text
        target.Item("Port") = txtPort.Text
        target.Item("CommunityName") = txtCommunity.Text
        target.Item("DiscoveryUserName") = txtUsername.Text
        target.Item("ContextName") = txtContext.Text
    End Sub

    ''' <summary>設定値にデータがある場合、Valueを返却する。</summary>
    ''' <param name="key">設定値のキー</param>
    ''' <returns>設定値 | ""</returns>
    ''' <remarks></remarks>
    Private Function getData(ByVal key As String) As String
        ' Convert.ToString also turns a stored Nothing into an empty string, and a Port stored as
        ' the integer 161 shows as "161".
        Return If(m_Setting.Contains(key), Convert.ToString(m_Setting.Item(key)), "")
    End Function

    ''' <summary>OKボタンをクリック時に呼ばれる関数</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' chkData reads only the text boxes and a separate table, so a failed check leaves
        ' m_Setting unchanged.
        Dim ret As Boolean = chkData()
        If Not ret Then
            ' btnOK carries no DialogResult (Mono closes a modal form as soon as a button sets
            ' one), so the form closes only on the OK set below; None keeps it open for correction.
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If
        ' The caller's table is changed only here, after every check has passed.
        updateData(m_Setting)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>情報をチェックする。</summary>
    ''' <returns>チェック完了フラグ</returns>
    ''' <remarks></remarks>
    Private Function chkData() As Boolean
        ' err is filled by each CheckUtl call and read only after that call fails. An error code
        ' not listed in a Select shows no message, but the check still returns False.
        Dim err As CheckUtl.EChkErrorCode

        'IPアドレスをチェック
        If Not CheckUtl.chkIPAddress(txtIP.Text, err) Then
            ' Focus moves to the failing box before the warning, so the user lands on the field to
            ' correct.
            txtIP.Focus()
            Select Case err
                Case CheckUtl.EChkErrorCode.NECESSARY
                    MessageUtl.Warning(Me, MyResources.ERROR_NOINPUT)
                Case CheckUtl.EChkErrorCode.IP_FORMAT
                    MessageUtl.Warning(Me, MyResources.ERROR_IPADDRESS)
            End Select
            Return False
        End If
        'サブネットマスクをチェック
        If Not CheckUtl.chkSubnetMask(txtSubnet.Text, err) Then
            txtSubnet.Focus()
            Select Case err
                Case CheckUtl.EChkErrorCode.NECESSARY
                    MessageUtl.Warning(Me, MyResources.ERROR_NOINPUT)
                ' A malformed address and an invalid mask both get the same subnet-mask message.
                Case CheckUtl.EChkErrorCode.IP_FORMAT, CheckUtl.EChkErrorCode.SUBNET_MASK
                    MessageUtl.Warning(Me, MyResources.ERROR_SUBNETMASK)
            End Select
            Return False
        End If
        'Portをチェック
        If Not CheckUtl.chkNumeric(txtPort.Text, True, txtPort.MaxLength, 1, 65535, err) Then
            txtPort.Focus()
            Select Case err
                Case CheckUtl.EChkErrorCode.NECESSARY
                    MessageUtl.Warning(Me, MyResources.ERROR_NOINPUT)
                Case CheckUtl.EChkErrorCode.MAX_LENGTH
                    MessageUtl.Warning(Me, MyResources.ERROR_STRLEN)
                Case CheckUtl.EChkErrorCode.NUMERIC
                    MessageUtl.Warning(Me, MyResources.ERROR_NUMERIC)
                Case CheckUtl.EChkErrorCode.RANGE
                    MessageUtl.Warning(Me, MyResources.ERROR_NUMERICRANGE)
            End Select
            Return False
        End If
        'Communityをチェック
        If Not CheckUtl.chkString(txtCommunity.Text, False, txtCommunity.MaxLength, True, False, False, err) Then
            txtCommunity.Focus()
            Select Case err
                Case CheckUtl.EChkErrorCode.MAX_LENGTH
                    MessageUtl.Warning(Me, MyResources.ERROR_STRLEN)
                Case CheckUtl.EChkErrorCode.ASCII
                    MessageUtl.Warning(Me, MyResources.ERROR_INPUT)
            End Select
            Return False
        End If

        'Usernameをチェック
        If Not CheckUtl.chkString(txtUsername.Text, False, txtUsername.MaxLength, True, False, False, err) Then
            txtUsername.Focus()
            Select Case err
                Case CheckUtl.EChkErrorCode.MAX_LENGTH
                    MessageUtl.Warning(Me, MyResources.ERROR_STRLEN)
                Case CheckUtl.EChkErrorCode.ASCII
                    MessageUtl.Warning(Me, MyResources.ERROR_INPUT)
            End Select
            Return False
        End If

        'Contextをチェック
        If Not CheckUtl.chkString(txtContext.Text, False, txtContext.MaxLength, True, False, False, err) Then
            txtContext.Focus()
            Select Case err
                Case CheckUtl.EChkErrorCode.MAX_LENGTH
                    MessageUtl.Warning(Me, MyResources.ERROR_STRLEN)
                Case CheckUtl.EChkErrorCode.ASCII
                    MessageUtl.Warning(Me, MyResources.ERROR_INPUT)
            End Select
            Return False
        End If

        '重複をチェック
        Dim InputResult As Hashtable = m_SettingManager.CreateInstance(CSnmpSettingManager.SearchModeEnum.Ipv4Broadcast)
        updateData(InputResult)

        ' A match against any entry of m_SettingList rejects the input with the duplicate warning,
        ' and the dialog stays open.
        If CheckUtl.IsDuplicateSnmpSetting(InputResult, m_SettingList) Then
            MessageUtl.Warning(Me, MyResources.ERROR_DUPLICATE)
            Return False
        End If

        'チェックが完了
        Return True
    End Function

#End Region

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        ' This raises the form's HelpRequested event at the current mouse position, and whatever
        ' handler is attached decides what help to show.
        Me.OnHelpRequested(New HelpEventArgs(Control.MousePosition))
    End Sub

End Class
End Namespace
