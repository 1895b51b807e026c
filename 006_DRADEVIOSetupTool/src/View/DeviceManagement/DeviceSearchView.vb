' Runs a modal dialog that searches the network by SNMP over saved address ranges and lists the
' supported devices it finds, so the user can mark devices and return them on OK. Load fills the
' timeout choices, reads the ranges through CSnmpSettingManager, hooks Application.Idle and starts
' doDiscover. doDiscover builds a CDeviceDiscover whose events reach onDeviceDiscovered and
' onStatusUpdate while a progress dialog is shown. Each reported device is marshalled to the
' form's thread and goes through addDevice. Marks live in each row's Tag, and myIdle keeps the
' buttons in step with them until OK or Cancel unhooks it.
Imports System.Collections.Specialized
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.Devices.Search
Imports DRADEVIO.Framework.Devices.Search.Criteria
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool.View
Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.SNMP
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.UI

Namespace View.DeviceManagement
Public Class DeviceSearchView
    Inherits BaseForm

    'Titleの定数
    Private Const MESSAGE_BOX_TITLE As String = "Setup Utility for RightFax"
    Private Const HELP_PATH As String = "Help\MFPSetupRF.chm"
    Private Const REDISTRY_PATH As String = "Software\SYVOZA JALNEVO\Setup Utility for RightFax 1.0"

    ''' <summary>
    ''' Resource keys for myResMan.GetString; the first two give the text shown in a row's first
    ''' column for a marked or unmarked device.
    ''' </summary>
    Private Const STRING_SELECTED_DEVICE As String = "DRADEVIO.SetupTool.View.DeviceManagement.DeviceSearchView.Selected"
    Private Const STRING_UNSELECT_DEVICE As String = "DRADEVIO.SetupTool.View.DeviceManagement.DeviceSearchView.UnSelect"
    ''' <summary>
    ''' Resource key of a format string that receives the row count as its single argument in
    ''' updateCountLabel.
    ''' </summary>
    Private Const STRING_DEVICE_COUNT As String = "DRADEVIO.SetupTool.View.DeviceManagement.DeviceSearchView.Count"

    ''' <summary>
    ''' Separator used to split dotted addresses and masks into their four octets.
    ''' </summary>
    Private Const IP_SEP As Char = "."c


    'devices Explorer
    Private explorer As DeviceExplorer
    'searched device's information list
    Private searchedDevList As DeviceIdList
    'initialize devise() information list
    Private initDeviceList As DeviceIdList

    'sorter
    Private sorter As ListViewItemComparer

    'is Selected
    Private isSelected As Boolean = False

    '2011/12/06 start
    Private isSearchEnd As Boolean = False

    ''' <summary>
    ''' Number of saved search ranges; myIdle enables the Research button only while it is above
    ''' zero.
    ''' </summary>
    Private rangeCount As Integer = 0
    '2011/12/06 end

    'add range
    Dim SnmpSettingManager As CSnmpSettingManager
    ''' <summary>
    ''' Field initializers run in declaration order, so AppDocFolder is built from the local
    ''' application data folder before SettingFileName is derived from it.
    ''' </summary>
    Private SelectedDeviceKeyList As StringCollection = New StringCollection
    Private DiscoveredDeviceListHash As Hashtable
    Private DiscoveredDeviceList As ArrayList
    Private SettingList As ArrayList
    Private DeviceDiscover As CDeviceDiscover
    Private ProgressForm As FCommonProgress

    Private AppDocFolder As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\SYVOZA JALNEVO\RfSetupTool\"
    Dim m_Timeout As Integer = 10
    Private SettingFileName As String = AppDocFolder + "searchsetting.bin"

    ''' <summary>
    ''' Load, Select, Release, column click and help link are wired here by AddHandler; the other
    ''' buttons use Handles clauses.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        AddHandler Me.Load, AddressOf DeviceSearchView_Load
        AddHandler btnSelect_Acs.Click, AddressOf btnSelect_Acs_Click
        AddHandler btnRelease_Acs.Click, AddressOf btnRelease_Acs_Click
        AddHandler lvwSearchedDevice_No.ColumnClick, AddressOf lvwSearchedDevice_No_ColumnClick
        AddHandler lklHelp_Acs.LinkClicked, AddressOf lklHelp_Acs_LinkClicked

    End Sub


    ''' <summary>
    ''' 選択された
    ''' </summary>
    Public ReadOnly Property AddSearchedDevice() As DeviceIdList
        Get
            ' Builds a fresh list from the rows marked at the moment of the call, so read it after
            ' the dialog closes with OK.
            Return getSelectedDevice()
        End Get
    End Property

    ''' <summary>
    ''' Handles Cancel command
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel_Acs.Click
        'デバイス一覧が更新された場合に選択状態を戻す。
        RemoveHandler Application.Idle, AddressOf myIdle
        ' Application.Idle is a static event, so the handler must be removed before closing;
        ' otherwise the application keeps a reference to this form and goes on calling myIdle
        ' after it is gone.
        Me.DialogResult = DialogResult.Cancel
    End Sub


    Private Sub btnIpRange_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIpRange_AcsD.Click
        ' The range editor opens 15 pixels right of and below this form and edits the same
        ' settings file the manager reads.
        Dim i As SettingList = New SettingList
        i.StartPosition = FormStartPosition.Manual
        i.Location = New System.Drawing.Point(Me.Left + 15, Me.Top + 15)

        'set settingfilename
        i.SettingFileName = SettingFileName
        ' Only on OK is the manager re-initialized to reread the ranges; rangeCount is refreshed
        ' either way, which turns Research on or off at the next idle.
        If i.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            'settinglist change
            Me.SnmpSettingManager.Init()
        End If

        '2011/12/06 start
        rangeCount = Me.SnmpSettingManager.SettingList.Count
        '2011/12/06 end
    End Sub


    ''' <summary>
    ''' Handles Ok command
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk_Acs.Click
        'デバイス一覧が更新された場合に選択状態を戻す。
        RemoveHandler Application.Idle, AddressOf myIdle
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Handles Research command
    ''' </summary>
    Private Sub btnResearch_Acs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnResearch_Acs.Click
        'Re-Discover Device
        If ShowQuestionMessage("Question.DeviceSearch", "") = DialogResult.Yes Then
            ' A new search clears the list, so every mark made so far is lost.
            doDiscover()
        End If
    End Sub

    Private Function getComboValueList() As ArrayList
        Dim lst As ArrayList = New ArrayList
        ' Timeout choices; the default of 10 in updateTimeout must be one of them to be selected.
        lst.Add(5)
        lst.Add(10)
        lst.Add(15)
        lst.Add(30)
        lst.Add(60)
        Return lst
    End Function

    ''' <summary>
    ''' check supported device
    ''' </summary>
    Private Function IsSupportDevice(ByVal sysOID As String) As Boolean
        Dim i As Integer = 0
        Dim oidData As String
        Dim oidList As ArrayList
        ' The supported ID list is reloaded from Oid.xml in the system data folder on every call,
        ' that is, once for each device reported.
        oidList = Framework.Utilities.XmlSerializeUtility.Load( _
                    System.IO.Path.Combine(SystemDataDirectory, "Oid.xml"), _
                    GetType(ArrayList))


        For i = 0 To oidList.Count - 1
            ' Every "*" is removed and the rest is matched as a substring anywhere in the sysOID,
            ' so an entry "abc*" accepts any sysOID containing "abc".
            oidData = DirectCast(oidList(i), String).Replace("*", Nothing)
            If sysOID.IndexOf(oidData) >= 0 Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' create device data from a discovered device
    ''' </summary>
    ''' <param name="dev">discovered device</param>
    Private Function setDeviceData(ByVal dev As CSnmpDevice) As DeviceId
        ' Copies the discovered device's address, model, system name, sysOID and MAC address into
        ' a DeviceId.
        setDeviceData = New DeviceId()
        With setDeviceData

            .IpAddress = dev.SearchedAddress
            .ProductName = dev.ModelName
            .SysName = dev.SysName
            .ProductId = dev.SysOID
            .MacAddress = dev.MacAddress

        End With
    End Function


    ''' <summary>
    ''' get/set the DevicieList object
    ''' </summary>
    Public Property TargetDeviceList() As DeviceIdList
        Get
            Return Me.initDeviceList
        End Get
        Set(ByVal Value As DeviceIdList)
            Me.initDeviceList = Value
        End Set
    End Property

    ''' <summary>
    '''Get BroadCast Address
    ''' </summary>
    Private Function GetBroadCastAddress(ByVal IP As String, ByVal Subnetmask As String) As String
        ' An address or mask that does not split into four parts yields an empty string; a part
        ' that is not a number makes Convert.ToInt32 throw.
        Dim IPAddress As String = IP
        Dim SubnetMaskAddress As String = Subnetmask
        Dim OctetsIP() As String = IPAddress.Split(IP_SEP)
        Dim OctetsSBN() As String = SubnetMaskAddress.Split(IP_SEP)
        If OctetsIP.Length <> 4 OrElse OctetsSBN.Length <> 4 Then
            Return ""
        End If

        Dim OctetsBroadcast(3) As String
        For i As Integer = 0 To 3
            OctetsBroadcast(i) = ApplyMask(Convert.ToInt32(OctetsIP(i)), Convert.ToInt32(OctetsSBN(i))).ToString()
        Next
        Return String.Join(".", OctetsBroadcast)
    End Function


    ''' <summary>
    ''' Apply Mask
    ''' </summary>
    Private Function ApplyMask(ByVal target As Integer, ByVal mask As Integer) As Integer
        ' Each BitArray holds the 32 bits of one Int32, lowest bit first.
        Dim targetBA As New System.Collections.BitArray(New Integer() {target})
        Dim maskBA As New System.Collections.BitArray(New Integer() {mask})
        ' Inverting the mask sets every host bit, so the OR below turns all host bits of the
        ' address to 1.
        maskBA = maskBA.Not()
        Dim targetBAOr As System.Collections.BitArray = targetBA.Or(maskBA)
        Return BitArrayToInteger(targetBAOr)
    End Function

    ''' <summary>
    ''' BitArrayToInteger
    ''' </summary>
    Private Function BitArrayToInteger(ByVal myList As System.Collections.BitArray) As Integer
        Dim ans As Integer = 0
        For i As Integer = 0 To 7
            ' Only the low 8 bits are summed, so an octet result always lies from 0 to 255
            ' whatever the upper bits hold.
            If myList.Get(i) Then ans += Convert.ToInt32(Math.Pow(2, i))
        Next
        Return ans
    End Function


    Public Delegate Sub updatelvwSearchedDevice_NoDelegate(ByVal deviceData As CSnmpDevice)
    Private Sub onDeviceDiscovered(ByVal sender As Object, ByVal e As DeviceDiscoverEventArgs)

        ' Discovered-device events are handled in addDevice; the end event only signals the
        ' progress dialog, and the null check skips it once doDiscover has cleared that reference.
        If e.DiscoverEnd = False Then
            Dim updatelvwSearchedDevice_NoDelegateObject As updatelvwSearchedDevice_NoDelegate
            updatelvwSearchedDevice_NoDelegateObject = New updatelvwSearchedDevice_NoDelegate(AddressOf addDevice)
            ' Invoke runs addDevice on the form's thread and waits for it to finish, so the list
            ' view is only changed from the UI thread.
            Me.Invoke(updatelvwSearchedDevice_NoDelegateObject, New Object() {e.DiscoveredDevice})

        Else
            If Me.ProgressForm IsNot Nothing Then
                Me.ProgressForm.TaskEnd()

            End If
        End If
    End Sub

    Private Sub addDevice(ByVal deviceData As CSnmpDevice)

        ' The device joins DiscoveredDeviceList before the checks below, so that list holds every
        ' reported device while the view shows only unique, supported ones.
        DiscoveredDeviceList.Add(deviceData)

        Dim searchDevInfo As SearchedDeviceInformation = New SearchedDeviceInformation(setDeviceData(deviceData), False)

        Dim viList As ListViewItem = New ListViewItem("", 0)

        ' duplicate ip address 
        If IsSameIpAddress(deviceData.SearchedAddress) Then
            ' A device already listed at the same address, for example one reached through two
            ' ranges, is skipped.
            Return

        End If

        'check support device
        If Not IsSupportDevice(deviceData.SysOID) Then
            Return
        End If


        ' Each new row starts unmarked; its Tag carries the SearchedDeviceInformation that
        ' getSelectedDevice and setSelectState read and change.
        viList.SubItems(0).Text = myResMan.GetString(STRING_UNSELECT_DEVICE)
        viList.SubItems.Add(deviceData.SearchedAddress)
        viList.SubItems.Add(deviceData.ModelName)
        viList.SubItems.Add(deviceData.SysName)
        viList.Tag = searchDevInfo
        lvwSearchedDevice_No.Items.Add(viList)

        updateCountLabel()
        ' Lets pending window messages run so the list and count repaint while the progress dialog
        ' is open.
        Application.DoEvents()

    End Sub

    Private Sub onStatusUpdate(ByVal sender As Object, ByVal e As StatusUpdateEventArgs)
        If Me.ProgressForm IsNot Nothing Then
            Me.ProgressForm.SetStatusString(myResMan.GetString("DRADEVIO.SetupTool.Message.Information.ProcessingDiscovery") & "(" & e.StatusString & ")")
        End If
    End Sub

    Private Sub discover()
        Me.DeviceDiscover.Execute()
    End Sub
    Private Sub updateTimeout()
        Dim t As Integer = m_Timeout
        ' A timeout of 0 or Integer.MinValue falls back to 10; a value matching no choice leaves
        ' the selection as it was.
        If t = 0 OrElse t = Integer.MinValue Then
            t = 10
        End If
        Dim i As Integer
        For i = 0 To Me.cmbTimeout_No.Items.Count - 1
            Dim v As Integer = Convert.ToInt32(Me.cmbTimeout_No.Items(i))
            If v = t Then
                Me.cmbTimeout_No.SelectedIndex = i
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the timeout choices, reads the search ranges and runs the first search.
    ''' </summary>
    Private Sub DeviceSearchView_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' The timeout choices must be in the combo box before updateTimeout can select one, and
        ' the ranges must be loaded before rangeCount and the first search.
        Me.setListViewColumnResource(Me.lvwSearchedDevice_No)
        Me.cmbTimeout_No.Items.AddRange(getComboValueList().ToArray())
        updateTimeout()
        initSettingManager()
        rangeCount = Me.SnmpSettingManager.SettingList.Count
        updateCountLabel()
        AddHandler Application.Idle, AddressOf myIdle
        doDiscover()
    End Sub

    ''' <summary>
    ''' Runs one SNMP search over every saved search range while the progress window is shown. The
    ''' list is refilled from the devices found.
    ''' </summary>
    Private Sub doDiscover()
        Dim setting As Hashtable

        ' Clearing the list and isSelected disables OK until the user marks a device from the new
        ' results.
        Me.lvwSearchedDevice_No.Items.Clear()
        isSelected = False
        isSearchEnd = False
        DiscoveredDeviceList = New ArrayList
        SettingList = New ArrayList
        ' Each saved range, held as a Hashtable, becomes one CSnmpSearchSetting passed to the
        ' discoverer.
        For Each setting In Me.SnmpSettingManager.SettingList
            SettingList.Add(New CSnmpSearchSetting(setting))
        Next

        ' The chosen timeout is kept in m_Timeout and passed to the discoverer as its broadcast
        ' timeout.
        m_Timeout = Convert.ToInt32(Me.cmbTimeout_No.SelectedItem)
        DeviceDiscover = New CDeviceDiscover(SettingList)
        DeviceDiscover.BroadcastTimeout = m_Timeout
        AddHandler DeviceDiscover.OnDeviceDiscover, AddressOf onDeviceDiscovered
        AddHandler DeviceDiscover.OnStatusUpdate, AddressOf onStatusUpdate

        ProgressForm = New FCommonProgress
        Try
            ' The search starts before the progress dialog opens; ShowDialog blocks here until the
            ' dialog closes.
            discover()
            ProgressForm.ShowDialog(Me)
        Finally
            ' Finally unhooks the events and disposes the dialog even if the search or dialog
            ' throws; setting ProgressForm to Nothing makes later events skip it.
            RemoveHandler DeviceDiscover.OnDeviceDiscover, AddressOf onDeviceDiscovered
            RemoveHandler DeviceDiscover.OnStatusUpdate, AddressOf onStatusUpdate
            ProgressForm.Dispose()
            ProgressForm = Nothing
        End Try

        isSearchEnd = True
        updateCountLabel()
    End Sub

    ''' <summary>
    ''' True when the list already shows a device at this address (found through another range).
    ''' </summary>
    Private Function IsSameIpAddress(ByVal address As String) As Boolean
        Dim item As ListViewItem
        For Each item In Me.lvwSearchedDevice_No.Items
            ' Compares against the address stored in each row's Tag with an exact string match.
            If DirectCast(item.Tag, SearchedDeviceInformation).DeviceInformation.IpAddress.Equals(address) Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub updateCountLabel()
        Me.lblCount.Text = String.Format(myResMan.GetString(STRING_DEVICE_COUNT), Me.lvwSearchedDevice_No.Items.Count)
    End Sub

    ''' <summary>
    ''' The devices marked as selected, to be registered.
    ''' </summary>
    Private Function getSelectedDevice() As DeviceIdList
        Dim list As New DeviceIdList
        Dim item As ListViewItem
        For Each item In Me.lvwSearchedDevice_No.Items
            If DirectCast(item.Tag, SearchedDeviceInformation).IsSelected Then
                list.Add(DirectCast(item.Tag, SearchedDeviceInformation).DeviceInformation)
            End If
        Next
        Return list
    End Function

    ''' <summary>
    ''' Marks (or unmarks) the highlighted rows; the first column shows the state.
    ''' </summary>
    Private Sub setSelectState(ByVal state As Boolean)
        Dim item As ListViewItem
        ' Only highlighted rows change, but isSelected is then recomputed over all rows, so OK
        ' stays enabled while any row anywhere is marked.
        For Each item In Me.lvwSearchedDevice_No.SelectedItems
            DirectCast(item.Tag, SearchedDeviceInformation).IsSelected = state
            If state Then
                item.Text = myResMan.GetString(STRING_SELECTED_DEVICE)
            Else
                item.Text = myResMan.GetString(STRING_UNSELECT_DEVICE)
            End If
        Next
        isSelected = getSelectedDevice().Count > 0
    End Sub

    Private Sub btnSelect_Acs_Click(ByVal sender As Object, ByVal e As EventArgs)
        setSelectState(True)
    End Sub

    Private Sub btnRelease_Acs_Click(ByVal sender As Object, ByVal e As EventArgs)
        setSelectState(False)
    End Sub

    ''' <summary>
    ''' OK needs a marked device; Select and Release need highlighted rows; a search needs a range.
    ''' </summary>
    Private Sub myIdle(ByVal sender As Object, ByVal e As EventArgs)
        ' Runs whenever the application's message queue empties, keeping each button's state
        ' current without separate change events.
        Me.btnOk_Acs.Enabled = isSelected
        Me.btnSelect_Acs.Enabled = Me.lvwSearchedDevice_No.SelectedItems.Count > 0
        Me.btnRelease_Acs.Enabled = Me.lvwSearchedDevice_No.SelectedItems.Count > 0
        Me.btnResearch_Acs.Enabled = rangeCount > 0
    End Sub

    ''' <summary>
    ''' Sorts by the clicked column; a second click on the same column reverses the order.
    ''' </summary>
    Private Sub lvwSearchedDevice_No_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
        ' The first click sorts ascending; another click on the same ascending column reverses it;
        ' a click on a different column, or a third click, sorts ascending again.
        If sorter Is Nothing Then
            sorter = New ListViewItemComparer(e.Column)
            sorter.Order = SortOrder.Ascending
        ElseIf sorter.SortCol = e.Column AndAlso sorter.Order = SortOrder.Ascending Then
            sorter.Order = SortOrder.Descending
        Else
            sorter.SortCol = e.Column
            sorter.Order = SortOrder.Ascending
        End If
        ' Assigning the comparer and calling Sort reorders the rows immediately.
        Me.lvwSearchedDevice_No.ListViewItemSorter = sorter
        Me.lvwSearchedDevice_No.Sort()
    End Sub

    Private Sub lklHelp_Acs_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Me.showHelp(Me.HelpProvider1)
    End Sub

    Private Sub initSettingManager()

        'settingfilename chage
        Me.SnmpSettingManager = New CSnmpSettingManager(Me.SettingFileName)

        ' Reads the ranges from the settings file; SettingList on the manager is what doDiscover
        ' and rangeCount use.
        Me.SnmpSettingManager.Init()

    End Sub


End Class
End Namespace
