' Edits a single IPv4 unicast SNMP search entry held in a Hashtable. The entry holds a start
' address, the last octet of an end address stored under "SubnetMask", a port, a community, a
' discovery user name and a context name. The caller supplies the entry, the list of existing
' entries and a settings manager through the three interface properties before the form loads. On
' Load the shared UI helpers run and updateUI copies the entry into the text boxes, while editing
' the IP keeps the end address's first three octets in step. OK runs chkData, which validates each
' field in turn and rejects a duplicate of a listed entry, and only then writes the text boxes
' back into the same Hashtable.
Namespace UI
''' <summary>
''' Form behind the ISnmpSettingDialog contract; the three interface properties are plain field
''' wrappers, so whatever the caller assigns is the object this dialog reads and later changes.
''' </summary>
Public Class V4UnicastSettingDialog
    Inherits System.Windows.Forms.Form
    Implements ISnmpSettingDialog


    '----------------------------------------------------------------------------------------
    ' Method   : SettingData
    ' Class    : V4UnicastSettingDialog
    ' Create   : 
    ' <summary>snmp設定データ</summary>
    '----------------------------------------------------------------------------------------
    Public Property SettingData() As Collections.Hashtable Implements ISnmpSettingDialog.SettingData
        Get
            Return Me.m_Setting
        End Get
        Set(ByVal Value As Collections.Hashtable)
            Me.m_Setting = Value
        End Set
    End Property
    ''' <summary>
    ''' Entry edited in place: updateUI reads it and a successful OK writes into this same
    ''' Hashtable, so the caller sees the changes through its own reference.
    ''' </summary>
    Private m_Setting As Collections.Hashtable


    '----------------------------------------------------------------------------------------
    ' Method   : SettingDataList
    ' Class    : V4UnicastSettingDialog
    ' Create   : 
    ' <summary>設定データリスト</summary>
    '----------------------------------------------------------------------------------------
    Public Property SettingDataList() As ArrayList Implements ISnmpSettingDialog.SettingDataList
        Get
            Return Me.m_SettingList
        End Get
        Set(ByVal Value As ArrayList)
            Me.m_SettingList = Value
        End Set
    End Property
    ''' <summary>
    ''' Existing entries that chkData compares the edited values against to reject duplicates.
    ''' </summary>
    Private m_SettingList As ArrayList


    '----------------------------------------------------------------------------------------
    ' Method   : txtIP_TextChanged
    ' Class    : V4UnicastSettingDialog
    ' Create   : 
    ' <summary>IP入力変更（サブネットマスク先頭表)</summary>
    '----------------------------------------------------------------------------------------
    Private Sub txtIP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIP.TextChanged
        Dim ipHead As String() = txtIP.Text.Split(New Char() {"."c})
        ' Input with one or two parts, such as "192.168", is copied unchanged; an exactly
        ' three-part input passes through ReDim with no change.
        If (ipHead.Length > 2) Then
            ReDim Preserve ipHead(2)
        End If
        txtIPToHead.Text = String.Join(".", ipHead)
    End Sub

    '----------------------------------------------------------------------------------------
    ' Method   : updateUI
    ' Class    : V4UnicastSettingDialog
    ' Create   : 
    ' <summary>UI更新</summary>
    '----------------------------------------------------------------------------------------
    Private Sub updateUI()

        ' Guard for a dialog opened without SettingData; the boxes then keep their designer
        ' values.
        If (Me.m_Setting Is Nothing) Then
            Return
        End If

        ' Assigning txtIP.Text raises txtIP_TextChanged, which fills the head box from the IP; the
        ' next line must come after it so the head stored in SubnetMask overrides that derived
        ' value.
        txtIP.Text = getData("IpAddress")
        txtIPToHead.Text = getIpHead()
        txtIPTo.Text = getIpTo()
        txtPort.Text = getData("Port")
        txtCommunity.Text = getData("CommunityName")
        txtUsername.Text = getData("DiscoveryUserName")
        txtContext.Text = getData("ContextName")

    End Sub

    '----------------------------------------------------------------------------------------
    ' Method   : updateData
    ' Class    : V4UnicastSettingDialog
    ' Create   : 
    ' <summary>設定更新</summary>
    '----------------------------------------------------------------------------------------
    Private Sub updateData(ByVal target As Collections.Hashtable)

        ' Writes the boxes into the given table under six keys; used both on the real entry and on
        ' the scratch entry for the duplicate check.
        target("IpAddress") = txtIP.Text
        target("SubnetMask") = String.Format("{0}.{1}", txtIPToHead.Text, txtIPTo.Text)
        target("Port") = txtPort.Text
        target("CommunityName") = txtCommunity.Text
        target("DiscoveryUserName") = txtUsername.Text
        target("ContextName") = txtContext.Text
    End Sub

    '----------------------------------------------------------------------------------------
    ' Method   : getData
    ' Class    : V4UnicastSettingDialog
    ' Create   : 
    ' <summary>データ取得</summary>
    '----------------------------------------------------------------------------------------
    Private Function getData(ByVal key As String) As String
        ' A missing key gives an empty string, so the text boxes never receive Nothing; m_Setting
        ' must be set, which updateUI checks first.
        If (m_Setting.Contains(key)) Then
            Return Convert.ToString(m_Setting(key))
        End If
        Return ""
    End Function

    '----------------------------------------------------------------------------------------
    ' Method   : getIpHead
    ' Class    : V4UnicastSettingDialog
    ' Create   : 
    ' <summary>サブネットマスクIP先頭取得</summary>
    '----------------------------------------------------------------------------------------
    Private Function getIpHead() As String
        ' A missing SubnetMask key yields Nothing, which Convert.ToString turns into an empty
        ' string; the split then gives one empty part and "" is returned.
        Dim destIpStr As String = Convert.ToString(m_Setting("SubnetMask"))
        Dim ipHead As String() = destIpStr.Split(New Char() {"."c})
        If (ipHead.Length = 4) Then
            ReDim Preserve ipHead(2)
            Return String.Join(".", ipHead)
        End If
        Return destIpStr
    End Function

    '----------------------------------------------------------------------------------------
    ' Method   : getIpTo
    ' Class    : V4UnicastSettingDialog
    ' Create   : 
    ' <summary>サブネットマスクIP末尾取得</summary>
    '----------------------------------------------------------------------------------------
    Private Function getIpTo() As String
        Dim destIpStr As String = Convert.ToString(m_Setting("SubnetMask"))
        Dim ipHead As String() = destIpStr.Split(New Char() {"."c})
        If (ipHead.Length = 4) Then
            Return ipHead(3)
        End If
        Return destIpStr
    End Function

    '----------------------------------------------------------------------------------------
    ' Method   : btnOK_Click
    ' Class    : V4UnicastSettingDialog
    ' Create   : 
    ' <summary>OK押下処理</summary>
    '----------------------------------------------------------------------------------------
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' btnOK carries no DialogResult (Mono closes a modal form as soon as a button sets one),
        ' so the form closes only on the OK set below. None keeps it open after a failed check.
        If chkData() = False Then
            Me.DialogResult = DialogResult.None
            Exit Sub
        End If
        ' The entry is written only after every check passes, so a rejected OK leaves SettingData
        ' unchanged.
        updateData(Me.m_Setting)
        Me.DialogResult = DialogResult.OK
    End Sub

    '----------------------------------------------------------------------------------------
    ' Method   : V4UnicastSettingDialog_Load
    ' Class    : V4UnicastSettingDialog
    ' Create   : 
    ' <summary>LOAD処理</summary>
    '----------------------------------------------------------------------------------------
    Private Sub V4UnicastSettingDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Common form setup runs first; all six labels are passed for setup, and the IP, subnet
        ' and port labels also as the guide set.
        Call Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)
        Dim lblCtrlArray As Control() = New Control() {Me.lblIP, Me.lblSubnet, Me.lblPort, _
                                            Me.lblCommunity, Me.lblDiscovery, Me.lblContextName}
        Dim lblGuideArray As Control() = New Control() {Me.lblIP, Me.lblSubnet, Me.lblPort}
        Call Utility.UIUtility.CCommonUI.InitLabel(lblCtrlArray, lblGuideArray)

        ' Fills the boxes from SettingData once the controls are set up.
        updateUI()
    End Sub

    '----------------------------------------------------------------------------------------
    ' Method   : SettingManager
    ' Class    : V4UnicastSettingDialog
    ' Create   : 
    ' <summary>設定管理</summary>
    '----------------------------------------------------------------------------------------
    Public Property SettingManager() As Library.DeviceDiscoveryLib.DataModel.CSnmpSettingManager Implements ISnmpSettingDialog.SettingManager
        Get
            Return Me.m_SettingManager
        End Get
        Set(ByVal Value As Library.DeviceDiscoveryLib.DataModel.CSnmpSettingManager)
            Me.m_SettingManager = Value
        End Set
    End Property
    ''' <summary>
    ''' Supplies CreateInstance for the scratch entry built in chkData's duplicate check.
    ''' </summary>
    Private m_SettingManager As Library.DeviceDiscoveryLib.DataModel.CSnmpSettingManager

    '----------------------------------------------------------------------------------------
    ' Method   : chkData
    ' Class    : V4UnicastSettingDialog
    ' Create   : 
    ' <summary>データチェック</summary>
    '----------------------------------------------------------------------------------------
    Private Function chkData() As Boolean
        Dim errCode As Utility.CheckUtl.EChkErrorCode
        Dim ipHead As String()
        Dim hIp As Integer
        Dim tIp As Integer

        ' Checks run in screen order and stop at the first failure, focusing that box and
        ' returning False; an error code without a matching Case still fails but shows no message.
        If (Utility.CheckUtl.chkIPAddress(txtIP.Text, errCode) = False) Then
            txtIP.Focus()
            Select Case errCode
                Case Utility.CheckUtl.EChkErrorCode.NECESSARY
                    Utility.MessageUtl.Warning(Me, My.Resources.ERROR_NOINPUT)
                Case Utility.CheckUtl.EChkErrorCode.IP_FORMAT
                    Utility.MessageUtl.Warning(Me, My.Resources.ERROR_IPADDRESS)
            End Select
            Return False
        End If

        ' check 終了アドレス
        If (Utility.CheckUtl.chkNumeric(txtIPTo.Text, True, 3, 0, 255, errCode) = False) Then
            txtIPTo.Focus()
            Select Case errCode
                Case Utility.CheckUtl.EChkErrorCode.NECESSARY
                    Utility.MessageUtl.Warning(Me, My.Resources.ERROR_NOINPUT)
                Case Else
                    Utility.MessageUtl.Warning(Me, My.Resources.ERROR_NUMERIC)
            End Select
            Return False
        End If

        ' 終了アドレス　＜　開始アドレス
        ipHead = txtIP.Text.Split(New Char() {"."c})
        If (ipHead.Length = 4) Then
            hIp = Convert.ToInt32(ipHead(3))
        End If
        tIp = Convert.ToInt32(txtIPTo.Text)
        If (tIp < hIp) Then
            txtIPTo.Focus()
            Utility.MessageUtl.Warning(Me, My.Resources.ERROR_NUMERIC)
            Return False
        End If

        ' check ポート番号
        If (Utility.CheckUtl.chkNumeric(txtPort.Text, True, txtPort.MaxLength, 1, 65535, errCode) = False) Then
            txtPort.Focus()
            Select Case errCode
                Case Utility.CheckUtl.EChkErrorCode.NECESSARY
                    Utility.MessageUtl.Warning(Me, My.Resources.ERROR_NOINPUT)
                Case Utility.CheckUtl.EChkErrorCode.MAX_LENGTH
                    Utility.MessageUtl.Warning(Me, My.Resources.ERROR_STRLEN)
                Case Utility.CheckUtl.EChkErrorCode.NUMERIC
                    Utility.MessageUtl.Warning(Me, My.Resources.ERROR_NUMERIC)
                Case Utility.CheckUtl.EChkErrorCode.RANGE
                    Utility.MessageUtl.Warning(Me, My.Resources.ERROR_NUMERICRANGE)
            End Select
            Return False
        End If

        ' check Read Community Name
        If (Utility.CheckUtl.chkString(txtCommunity.Text, False, txtCommunity.MaxLength, _
                                  True, False, False, errCode) = False) Then
            txtCommunity.Focus()
            Select Case errCode
                Case Utility.CheckUtl.EChkErrorCode.MAX_LENGTH
                    Utility.MessageUtl.Warning(Me, My.Resources.ERROR_STRLEN)
                Case Utility.CheckUtl.EChkErrorCode.ASCII
                    Utility.MessageUtl.Warning(Me, My.Resources.ERROR_INPUT)
            End Select
            Return False
        End If

        ' check  Discovery User Name
        If (Utility.CheckUtl.chkString(txtUsername.Text, False, txtUsername.MaxLength, _
                                  True, False, False, errCode) = False) Then
            txtUsername.Focus()
            Select Case errCode
                Case Utility.CheckUtl.EChkErrorCode.MAX_LENGTH
                    Utility.MessageUtl.Warning(Me, My.Resources.ERROR_STRLEN)
                Case Utility.CheckUtl.EChkErrorCode.ASCII
                    Utility.MessageUtl.Warning(Me, My.Resources.ERROR_INPUT)
            End Select
            Return False
        End If

        ' check Context Name
        If (Utility.CheckUtl.chkString(txtContext.Text, False, txtContext.MaxLength, _
                                  True, False, False, errCode) = False) Then
            txtContext.Focus()
            Select Case errCode
                Case Utility.CheckUtl.EChkErrorCode.MAX_LENGTH
                    Utility.MessageUtl.Warning(Me, My.Resources.ERROR_STRLEN)
                Case Utility.CheckUtl.EChkErrorCode.ASCII
                    Utility.MessageUtl.Warning(Me, My.Resources.ERROR_INPUT)
            End Select
            Return False
        End If

        ' check duplicate
        Dim setting As Collections.Hashtable
        ' A fresh entry from the manager, filled with the current box values, is compared instead
        ' of m_Setting, so a rejected duplicate leaves the caller's entry untouched;
        ' m_SettingManager must have been set.
        setting = m_SettingManager.CreateInstance(Library.DeviceDiscoveryLib.DataModel.CSnmpSettingManager.SearchModeEnum.Ipv4Unitcast)
        updateData(setting)
        If (Utility.CheckUtl.IsDuplicateSnmpSetting(setting, m_SettingList)) Then
            Utility.MessageUtl.Warning(Me, My.Resources.ERROR_DUPLICATE)
            Return False
        End If

        ' Reached only when all six fields and the duplicate check pass.
        Return True

    End Function

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        ' Raises the form's HelpRequested event at the current cursor position, so help comes from
        ' whichever handler is attached to this form.
        Me.OnHelpRequested(New HelpEventArgs(Control.MousePosition))
    End Sub
End Class
End Namespace
