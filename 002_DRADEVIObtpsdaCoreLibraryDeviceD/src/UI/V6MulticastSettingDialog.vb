' A Windows Forms dialog for editing one IPv6 multicast SNMP search setting, which is held in a
' Hashtable. The caller sets SettingData, SettingDataList and SettingManager before showing the
' dialog. On Load, updateUI copies the table's values into the text boxes. On OK, chkData
' validates each field in turn. It then builds a fresh table from SettingManager in Ipv6Multicast
' mode, fills it from the text boxes, and rejects it if it duplicates an entry in SettingDataList.
' Only after all of that does updateData write the text boxes into the caller's table and set
' DialogResult to OK.
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.Utility

Namespace UI
Public Class V6MulticastSettingDialog
    Inherits System.Windows.Forms.Form
    Implements ISnmpSettingDialog

#Region " Windows フォーム デザイナで生成されたコード "


    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' The caller's table is edited in place, so the caller sees the saved values through the same
    ''' reference. If it is left as Nothing, the text boxes stay empty.
    ''' </summary>
    Private m_Setting As Hashtable

    Public Property SettingData() As Hashtable Implements ISnmpSettingDialog.SettingData
        Get
            Return m_Setting
        End Get
        Set(ByVal Value As Hashtable)
            m_Setting = Value
        End Set
    End Property

    ''' <summary>
    ''' Existing settings that a new entry is compared against for duplicates. This dialog only
    ''' reads the list.
    ''' </summary>
    Private m_SettingList As ArrayList

    Public Property SettingDataList() As ArrayList Implements ISnmpSettingDialog.SettingDataList
        Get
            Return m_SettingList
        End Get
        Set(ByVal Value As ArrayList)
            m_SettingList = Value
        End Set
    End Property


    Private Sub updateUI()
        ' Without this guard, getData would call Contains on Nothing.
        If m_Setting Is Nothing Then
            Exit Sub
        End If

        ' A missing key gives an empty string, so the field starts blank. Port comes back as text
        ' and is saved as text.
        txtIP.Text = getData("IpAddress")
        txtPort.Text = getData("Port")

        txtCommunity.Text = getData("CommunityName")

        txtUsername.Text = getData("DiscoveryUserName")
        txtContext.Text = getData("ContextName")
    End Sub

    ''' <summary>
    ''' Writes the same five keys into whichever table it is given. Any other keys in that table are
    ''' left untouched. Because chkData and btnOK_Click both use it, the table that was checked and
    ''' the table that is saved get identical values.
    ''' </summary>
    Private Sub updateData(ByVal target As Hashtable)
        '$B8!:w1v0Q$N@_Dj(B
        target.Item("IpAddress") = txtIP.Text
        target.Item("Port") = txtPort.Text

        '$B%P!<%8%g%s(B1, $B%P!<%8%g%s(B2,$B%P!<%8%g%s(B3$B$NIaDL(B
        target.Item("CommunityName") = txtCommunity.Text

        '$B%P!<%8%g%s(B3$B8tN($N$h$$(BSNMP$B@_Dj(B
        target.Item("DiscoveryUserName") = txtUsername.Text
        target.Item("ContextName") = txtContext.Text
    End Sub


    Private Function getData(ByVal key As String) As String
        If m_Setting.Contains(key) Then
            ' Convert.ToString also turns a stored Nothing into an empty string.
            Return Convert.ToString(m_Setting.Item(key))
        End If
        Return ""
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If chkData() = False Then
            ' btnOK carries no DialogResult (Mono closes a modal form as soon as a button sets
            ' one), so the form closes only on the OK set below and stays open on bad input.
            DialogResult = DialogResult.None
            Exit Sub
        End If
        ' This runs only after every check passes, so input that was rejected never changes the
        ' caller's table.
        updateData(m_Setting)
        DialogResult = DialogResult.OK
    End Sub


    Private Sub V4UnicastSettingDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        UIUtility.CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)
        ' lblIP and lblPort appear in both arrays. Their fields are the only ones whose checks
        ' handle the NECESSARY error code.
        UIUtility.CCommonUI.InitLabel(New Control() {Me.lblIP, Me.lblPort, Me.lblCommunity, Me.lblDiscovery, Me.lblContextName}, New Control() {Me.lblIP, Me.lblPort})

        '$B2hLL$N99?7(B
        updateUI()
    End Sub

#Region " $BF~NO%$%Y%s%H=hM}(B "
    Private m_SettingManager As CSnmpSettingManager
    Public Property SettingManager() As CSnmpSettingManager Implements ISnmpSettingDialog.SettingManager
        Get
            Return m_SettingManager
        End Get
        Set(ByVal Value As CSnmpSettingManager)
            m_SettingManager = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs the checks in field order and stops at the first failure. That field gets focus, a
    ''' warning is shown for the codes listed, and False is returned. Any other error code moves
    ''' focus but shows no message.
    ''' </summary>
    Private Function chkData() As Boolean
        Dim chkerr As CheckUtl.EChkErrorCode

        'IP$B%"%I%l%9(B
        If CheckUtl.chkIPV6Address(Me.txtIP.Text, chkerr) = False Then
            txtIP.Focus()
            Select Case chkerr
                Case CheckUtl.EChkErrorCode.NECESSARY
                    MessageUtl.Warning(Me, MyResources.ERROR_NOINPUT)
                Case CheckUtl.EChkErrorCode.IP_FORMAT
                    MessageUtl.Warning(Me, MyResources.ERROR_IPADDRESS)
            End Select
            Return False
        End If

        '$B%]!<%HHV9f(B
        If CheckUtl.chkNumeric(txtPort.Text, True, txtPort.MaxLength, 1, 65535, chkerr) = False Then
            txtPort.Focus()
            Select Case chkerr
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

        '$B%P!<%8%g%s(B1, $B%P!<%8%g%s(B2,$B%P!<%8%g%s(B3$B$NIaDL(B
        If CheckUtl.chkString(txtCommunity.Text, False, txtCommunity.MaxLength, True, False, False, chkerr) = False Then
            txtCommunity.Focus()
            Select Case chkerr
                Case CheckUtl.EChkErrorCode.MAX_LENGTH
                    MessageUtl.Warning(Me, MyResources.ERROR_STRLEN)
                Case CheckUtl.EChkErrorCode.ASCII
                    MessageUtl.Warning(Me, MyResources.ERROR_INPUT)
            End Select
            Return False
        End If

        '$B%P!<%8%g%s(B3$B8tN($N$h$$(BSNMP$B@_Dj(B
        If CheckUtl.chkString(txtUsername.Text, False, txtUsername.MaxLength, True, False, False, chkerr) = False Then
            txtUsername.Focus()
            Select Case chkerr
                Case CheckUtl.EChkErrorCode.MAX_LENGTH
                    MessageUtl.Warning(Me, MyResources.ERROR_STRLEN)
                Case CheckUtl.EChkErrorCode.ASCII
                    MessageUtl.Warning(Me, MyResources.ERROR_INPUT)
            End Select
            Return False
        End If

        If CheckUtl.chkString(txtContext.Text, False, txtContext.MaxLength, True, False, False, chkerr) = False Then
            txtContext.Focus()
            Select Case chkerr
                Case CheckUtl.EChkErrorCode.MAX_LENGTH
                    MessageUtl.Warning(Me, MyResources.ERROR_STRLEN)
                Case CheckUtl.EChkErrorCode.ASCII
                    MessageUtl.Warning(Me, MyResources.ERROR_INPUT)
            End Select
            Return False
        End If

        Dim targetdata As Hashtable
        ' A new instance is used instead of m_Setting, so a duplicate found here leaves the
        ' caller's table unchanged.
        targetdata = m_SettingManager.CreateInstance(CSnmpSettingManager.SearchModeEnum.Ipv6Multicast)

        updateData(targetdata)

        If CheckUtl.IsDuplicateSnmpSetting(targetdata, m_SettingList) Then
            MessageUtl.Warning(Me, MyResources.ERROR_DUPLICATE)
            Return False
        End If
        Return True
    End Function
#End Region

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        ' Raises the form's help request, passing the current mouse position.
        Me.OnHelpRequested(New HelpEventArgs(Control.MousePosition))
    End Sub
End Class
End Namespace
