' Collects a new device's address, registration name and admin password into a DeviceId and closes
' with OK only once that device passes validation against the registered list. Load creates a
' fresh DeviceId, and the inputs are copied into it before the connection test and before the OK
' checks. The OK checks run in order: empty address, password confirmation, duplicate IP, and then
' duplicate MAC, where the MAC is read from the "arp -a" output. TargetDeviceList must be set
' before OK is clicked, and the caller reads the result from AddNewDevice.
Imports DRADEVIO.Framework.Devices.OpenApi
Imports DRADEVIO.SetupTool.Device


Namespace View.DeviceManagement
Partial Public Class DeviceIpAppointView
    Inherits BaseForm


    ''' <summary>
    ''' The device being built; Load replaces it, the detail dialog may replace it, and AddNewDevice
    ''' returns it.
    ''' </summary>
    Private dev As DeviceId
    ''' <summary>
    ''' Registered devices that both duplicate checks walk; it must be assigned before OK is
    ''' clicked.
    ''' </summary>
    Private devList As DeviceIdList

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf DeviceIpAppointView_Load
        AddHandler btnConnect_Acs.Click, AddressOf btnConnect_Acs_Click
        AddHandler chkPassSave_Acs.CheckedChanged, AddressOf chkPassSave_CheckedChanged
        AddHandler btnOk_Acs.Click, AddressOf btnOk_Acs_Click
        AddHandler lklHelp_Acs.LinkClicked, AddressOf lklHelp_Acs_LinkClicked
    End Sub

    ''' <summary>
    ''' The detail dialog works on dev and replaces it only when it closes with OK; Finally disposes
    ''' the dialog even if ShowDialog throws.
    ''' </summary>
    Private Sub btnDetailSetting_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetailSetting_AcsD.Click

        Dim view As DeviceDetailSettingView = New DeviceDetailSettingView
        view.ResourceManager = myResMan 'coverity10625
        view.TargetDevice = dev
        Try
            If view.ShowDialog(Me) = DialogResult.OK Then
                dev = view.TargetDevice
            End If
        Finally
            view.Dispose()
            view = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Compares exact, case-sensitive strings against each registered IpAddress; an empty list
    ''' gives False.
    ''' </summary>
    Private Function checkDuplicate(ByVal ip As String) As Boolean

        Dim idx As Integer = 0

        For idx = 0 To devList.Count - 1
            If devList(idx).IpAddress.Equals(ip) Then
                Return True
            End If
        Next

        Return False

    End Function
    ''' <summary>
    ''' Sets the flag only when both account and password are empty, and never resets it to False.
    ''' </summary>
    Private Sub checkIsAddressOnly(ByVal id As DeviceId)
        Dim open As OpenApiInformation = id.OpenApiSetting
        If open.Password.Length = 0 AndAlso open.Account.Length = 0 Then
            id.IsAddressOnly = True
        End If
        open = Nothing
    End Sub
    Private Sub setDefaultData()

        dev = New DeviceId

    End Sub

    Public Property TargetDeviceList() As DeviceIdList
        Get
            Return devList
        End Get
        Set(ByVal value As DeviceIdList)
            devList = value
        End Set
    End Property
    Private Function extractMacAddress(ByVal message As String, ByVal address As String) As String

        Dim msgList() As String
        Dim msgList2() As String

        Dim result As String = ""

        msgList = message.Split(ControlChars.Lf)

        Dim element As String
        Dim i As Integer

        For Each element In msgList
            element = element.Trim

            msgList2 = element.Split(" "c)

            If msgList2.Length > 2 Then
                If address.Equals(msgList2(0)) Then
                    For i = 1 To msgList2.Length - 1
                        If msgList2(i).Trim.Length > 0 Then
                            Return msgList2(i).Replace("-", ":")
                        End If
                    Next
                End If
            End If
        Next

        Return Nothing

    End Function


    ''' <summary>
    ''' Has the opposite sense to checkDuplicate: it returns True when the MAC is unused, and
    ''' returns False after showing the SameDevice error.
    ''' </summary>
    Private Function checkDuplicateMacAddress() As Boolean

        Dim idx As Integer = 0
        For idx = 0 To devList.Count - 1
            If devList(idx).MacAddress.Equals(dev.MacAddress) Then
                ShowErrorMessage("Error.SameDevice", "")
                Return False
            End If
        Next
        Return True

    End Function
    Private Sub DeviceIpAppointView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' CheckedChanged does not fire for the checkbox's initial state, so the flag is copied
        ' here for the new DeviceId.
        setDefaultData()
        dev.IsDevicePasswordSave = chkPassSave_Acs.Checked
    End Sub

    ''' <summary>
    ''' The address, registered name and admin password typed so far.
    ''' </summary>
    Private Sub setInputData()
        dev.IpAddress = txtAddress_No.Text.Trim
        dev.RegistName = txtRegiName_No.Text
        dev.DeviceOperator.Password = txtPass_No.Text
    End Sub

    Private Sub btnConnect_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Copies the current text first so the test uses what is typed now.
        setInputData()
        ShowConnectTestResult(dev)
    End Sub

    Private Sub chkPassSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dev.IsDevicePasswordSave = chkPassSave_Acs.Checked
    End Sub

    ''' <summary>
    ''' Refuses an empty address, a mismatched confirmation and a device already registered under
    ''' the same address or MAC address; the admin password is kept only when it is to be saved.
    ''' </summary>
    Private Sub btnOk_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If txtAddress_No.Text.Trim.Length = 0 Then
            ShowNecessaryInputErrorMessage()
            txtAddress_No.Focus()
            Return
        End If
        If Not txtPass_No.Text.Equals(txtPassCheck_No.Text) Then
            ShowErrorMessage("Error.Password", "")
            txtPassCheck_No.Focus()
            Return
        End If

        ' Runs only after the empty-address and confirmation checks, so dev.IpAddress holds the
        ' trimmed address that the duplicate checks compare.
        setInputData()
        If checkDuplicate(dev.IpAddress) Then
            ShowErrorMessage("Error.SameDevice", "")
            Return
        End If
        ' When arp yields no matching line, the MAC check is skipped and dev keeps its current
        ' MacAddress.
        Dim mac As String = extractMacAddress(getArpTable(dev.IpAddress), dev.IpAddress)
        If Not mac Is Nothing Then
            dev.MacAddress = mac
            If Not checkDuplicateMacAddress() Then
                Return
            End If
        End If

        ' The password is cleared before checkIsAddressOnly, so an unsaved password with an empty
        ' account counts as address-only.
        If Not dev.IsDevicePasswordSave Then
            dev.DeviceOperator.Password = ""
        End If
        checkIsAddressOnly(dev)
        ' Setting DialogResult closes this modal form and returns OK to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' The ARP table lines for the address ("arp -a address"); empty when no arp command runs.
    ''' </summary>
    Private Function getArpTable(ByVal address As String) As String
        Dim info As New ProcessStartInfo("arp", "-a " & address)
        ' Output can only be redirected with UseShellExecute off; a Win32Exception from starting
        ' arp gives "", which extractMacAddress turns into Nothing.
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.CreateNoWindow = True
        Try
            Using arp As Process = Process.Start(info)
                Return arp.StandardOutput.ReadToEnd()
            End Using
        Catch ex As System.ComponentModel.Win32Exception
            Return ""
        End Try
    End Function

    Private Sub lklHelp_Acs_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.showHelp(Me.HelpProvider1)
    End Sub

    Public ReadOnly Property AddNewDevice() As DeviceId
        Get
            Return dev
        End Get
    End Property

End Class
End Namespace
