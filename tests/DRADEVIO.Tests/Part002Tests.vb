Imports System.IO
Imports System.Linq
Imports System.Threading
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.SNMP
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.Utility
Imports Xunit

''' <summary>
''' 002 SNMP discovery: CDeviceDiscover over the SNMP stand-in (stubs/) with the printers of
''' Part002Devices.xml, the setting dialogs' checks, the search addresses of a setting and the
''' settings file.
''' </summary>
<Collection("SimulatedDevices")>
Public Class Part002Tests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts with the printers of
    ''' Part002Devices.xml loaded.
    ''' </summary>
    Public Sub New()
        UseSimulatedDevices("Part002Devices.xml")
    End Sub

    ''' <summary>
    ''' Builds a search setting in its hashtable form. For Ipv4Unicast the third argument is the end
    ''' address, for Ipv4Broadcast the subnet mask, and for Ipv6Multicast it is empty. Port 161 is
    ''' the standard SNMP port; an empty CommunityName makes the setting SNMPv3, as
    ''' SearchSettingExpandsItsTargetAddresses shows.
    ''' </summary>
    Private Shared Function Setting(ByVal mode As String, ByVal ip As String, ByVal mask As String) As Hashtable
        Dim h As New Hashtable
        h("Mode") = mode
        h("IpAddress") = ip
        h("SubnetMask") = mask
        h("Port") = "161"
        h("CommunityName") = "public"
        h("DiscoveryUserName") = "public"
        h("ContextName") = ""
        Return h
    End Function

    <Fact>
    Public Sub DiscoverReportsThePrintersOfEachSettingWithTheirMibValuesThenTheEnd()
        Dim settings As New ArrayList
        ' A unicast range of ten addresses, .40 to .49, then the IPv6 all-nodes multicast group;
        ' the status updates must come in this order, one per setting.
        settings.Add(New CSnmpSearchSetting(Setting("Ipv4Unicast", "127.0.0.40", "127.0.0.49")))
        settings.Add(New CSnmpSearchSetting(Setting("Ipv6Multicast", "ff02::1", "")))
        Dim discover As New CDeviceDiscover(settings)
        ' A short broadcast wait keeps the multicast step from holding up the test.
        discover.BroadcastTimeout = 1
        Dim found As New List(Of CSnmpDevice)
        Dim statuses As New List(Of String)
        Dim ended As New ManualResetEvent(False)
        AddHandler discover.OnStatusUpdate, Sub(sender, e) statuses.Add(e.StatusString)
        AddHandler discover.OnDeviceDiscover, Sub(sender, e)
                                                  ' found is locked, and the end is signalled through
                                                  ' ended, because Execute returns while the search
                                                  ' still runs and the events come from that search.
                                                  SyncLock found
                                                      If e.DiscoverEnd Then ended.Set() Else found.Add(e.DiscoveredDevice)
                                                  End SyncLock
                                              End Sub
        discover.Execute()

        ' Waits up to 15 seconds for the event whose DiscoverEnd is set; every other event carries
        ' a device.
        Assert.True(ended.WaitOne(15000))
        Assert.Equal({"127.0.0.40 - 127.0.0.49", "ff02::1"}, statuses)
        Dim unicast = found.Where(Function(d) Not d.IsDiscoveredByIpV6).Select(Function(d) d.SearchedAddress).ToList()
        ' Of the ten unicast addresses only .41 and .42 answer, and they are reported in search
        ' order.
        Assert.Equal({"127.0.0.41", "127.0.0.42"}, unicast)
        Assert.Equal(3, found.Where(Function(d) d.IsDiscoveredByIpV6).Count())
        ' The values below are read from the printer at .42, including its MAC address, system OID
        ' and names.
        Dim printer As CSnmpDevice = found.First(Function(d) d.SearchedAddress = "127.0.0.42")
        Assert.Equal("00:20:6B:00:00:42", printer.MacAddress)
        Assert.Equal("1.3.6.1.4.1.18334.1.2.1.2.1.17.3.1", printer.SysOID)
        Assert.Equal("MFP-42", printer.SysName)
        Assert.Equal("Test MFP 42", printer.ModelName)
        Assert.Equal("127.0.0.42", printer.IpV4Address)
    End Sub

    <Fact>
    Public Sub CancelSearchEndsTheSearchBeforeItsTimeout()
        Dim settings As New ArrayList
        settings.Add(New CSnmpSearchSetting(Setting("Ipv4Broadcast", "127.0.0.1", "255.255.255.0")))
        settings.Add(New CSnmpSearchSetting(Setting("Ipv6Multicast", "ff02::1", "")))
        Dim discover As New CDeviceDiscover(settings)
        ' A BroadcastTimeout of 30, against 1 in the test above, keeps the search running so the
        ' cancel has something to end.
        discover.BroadcastTimeout = 30
        Dim statuses As Integer = 0
        Dim ended As New ManualResetEvent(False)
        AddHandler discover.OnStatusUpdate, Sub(sender, e) statuses += 1
        AddHandler discover.OnDeviceDiscover, Sub(sender, e) If e.DiscoverEnd Then ended.Set()
        discover.Execute()
        ' Execute returns with the search still running, so the cancel lands mid-search.
        Assert.True(discover.IsRunning)

        discover.CancelSearch()

        Assert.True(ended.WaitOne(5000))
        ' Only the broadcast setting reported a status: the cancel stopped the search before the
        ' multicast setting began.
        Assert.Equal(1, statuses)
    End Sub

    <Fact>
    Public Sub ChecksReportTheirErrorCodes()
        Dim err As CheckUtl.EChkErrorCode
        ' Empty input reports NECESSARY; an octet over 255 or a missing part reports IP_FORMAT.
        Assert.False(CheckUtl.chkIPAddress("", err)) : Assert.Equal(CheckUtl.EChkErrorCode.NECESSARY, err)
        Assert.False(CheckUtl.chkIPAddress("192.168.1.256", err)) : Assert.Equal(CheckUtl.EChkErrorCode.IP_FORMAT, err)
        Assert.False(CheckUtl.chkIPAddress("192.168.1", err)) : Assert.Equal(CheckUtl.EChkErrorCode.IP_FORMAT, err)
        Assert.True(CheckUtl.chkIPAddress("192.168.1.20", err))
        Assert.False(CheckUtl.chkSubnetMask("255.0.255.0", err)) : Assert.Equal(CheckUtl.EChkErrorCode.SUBNET_MASK, err)
        Assert.True(CheckUtl.chkSubnetMask("255.255.240.0", err))
        Assert.False(CheckUtl.chkIPV6Address("192.168.1.20", err)) : Assert.Equal(CheckUtl.EChkErrorCode.IP_FORMAT, err)
        Assert.True(CheckUtl.chkIPV6Address("ff02::1", err))
        ' The value is required, at most five characters, and in 1 to 65535. "123456" fails both
        ' length and range but reports MAX_LENGTH, so length is checked first. "16a" fits five
        ' characters and reports NUMERIC. 65536 and 0 fall outside the range.
        Assert.False(CheckUtl.chkNumeric("", True, 5, 1, 65535, err)) : Assert.Equal(CheckUtl.EChkErrorCode.NECESSARY, err)
        Assert.False(CheckUtl.chkNumeric("123456", True, 5, 1, 65535, err)) : Assert.Equal(CheckUtl.EChkErrorCode.MAX_LENGTH, err)
        Assert.False(CheckUtl.chkNumeric("16a", True, 5, 1, 65535, err)) : Assert.Equal(CheckUtl.EChkErrorCode.NUMERIC, err)
        Assert.False(CheckUtl.chkNumeric("65536", True, 5, 1, 65535, err)) : Assert.Equal(CheckUtl.EChkErrorCode.RANGE, err)
        Assert.False(CheckUtl.chkNumeric("0", True, 5, 1, 65535, err)) : Assert.Equal(CheckUtl.EChkErrorCode.RANGE, err)
        ' An optional string may be empty; "public" has six characters against four; "pübl" fits
        ' four but ü is not ASCII.
        Assert.True(CheckUtl.chkString("", False, 4, True, False, False, err))
        Assert.False(CheckUtl.chkString("public", False, 4, True, False, False, err)) : Assert.Equal(CheckUtl.EChkErrorCode.MAX_LENGTH, err)
        Assert.False(CheckUtl.chkString("pübl", False, 4, True, False, False, err)) : Assert.Equal(CheckUtl.EChkErrorCode.ASCII, err)

        Dim list As New ArrayList From {Setting("Ipv4Unicast", "127.0.0.1", "127.0.0.20")}
        ' A separately built hashtable with the same values counts as a duplicate, so settings are
        ' compared by content; a different end address is not a duplicate.
        Assert.True(CheckUtl.IsDuplicateSnmpSetting(Setting("Ipv4Unicast", "127.0.0.1", "127.0.0.20"), list))
        Assert.False(CheckUtl.IsDuplicateSnmpSetting(Setting("Ipv4Unicast", "127.0.0.1", "127.0.0.21"), list))
    End Sub

    <Fact>
    Public Sub SearchSettingExpandsItsTargetAddresses()
        Assert.Equal({"192.168.3.255"}, New CSnmpSearchSetting(Setting("Ipv4Broadcast", "192.168.2.10", "255.255.254.0")).GetTargetAddressList())
        Dim range As String() = New CSnmpSearchSetting(Setting("Ipv4Unicast", "10.0.0.250", "10.0.1.4")).GetTargetAddressList()
        Assert.Equal(11, range.Length)
        Assert.Equal({"10.0.0.250", "10.0.0.255", "10.0.1.0", "10.0.1.4"}, {range(0), range(5), range(6), range(10)})
        ' A multicast setting targets its group address alone.
        Assert.Equal({"ff02::1"}, New CSnmpSearchSetting(Setting("Ipv6Multicast", "ff02::1", "")).GetTargetAddressList())
        Dim v3 As Hashtable = Setting("Ipv6Multicast", "ff02::1", "")
        v3("CommunityName") = ""
        Assert.True(New CSnmpSearchSetting(v3).IsSnmpV3)
    End Sub

    <Fact>
    Public Sub SettingsFileStartsWithTheLocalBroadcastAndKeepsWhatIsSaved()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString(), "searchsetting.bin")
        Try
            ' The file sits in a new GUID folder that does not exist yet; Init still creates the
            ' file and seeds one Ipv4Broadcast setting.
            Dim manager As New CSnmpSettingManager(file)
            manager.Init()
            Assert.True(System.IO.File.Exists(file))
            Assert.Equal(CSnmpSettingManager.SearchModeEnum.Ipv4Broadcast, CheckUtl.GetMode(manager.SettingList(0)))
            ' CreateInstance gives a multicast setting with the defaults checked after the reload,
            ' ff02::1 and port 161.
            manager.SettingList.Add(manager.CreateInstance(CSnmpSettingManager.SearchModeEnum.Ipv6Multicast))
            manager.Save()

            Dim reloaded As New CSnmpSettingManager(file)
            reloaded.Init()
            ' The reloaded list keeps both entries in order, and the first keeps the address Init
            ' chose.
            Assert.Equal(2, reloaded.SettingList.Count)
            Dim v6 As Hashtable = reloaded.SettingList(1)
            Assert.Equal("ff02::1", v6("IpAddress"))
            Assert.Equal("161", v6("Port"))
            Assert.Equal("Ipv6Multicast", v6("Mode"))
            Assert.Equal(CType(manager.SettingList(0), Hashtable)("IpAddress"), CType(reloaded.SettingList(0), Hashtable)("IpAddress"))
        Finally
            ' Deleting the GUID folder recursively removes the file along with it.
            Directory.Delete(Path.GetDirectoryName(file), True)
        End Try
    End Sub

End Class
