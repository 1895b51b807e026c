Imports System.Linq
Imports System.Reflection
Imports System.Threading
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.Devices.Search
Imports Xunit

''' <summary>
''' 007 device search: DeviceExplorer over the printer SDK stand-in (stubs/), with the printers of
''' Part007Devices.xml (127.0.0.21 and .22 inside the searched range, .30 outside).
''' </summary>
<Collection("SimulatedDevices")>
Public Class Part007Tests

    ''' <summary>
    ''' Each test instance points the simulated devices at Part007Devices.xml through a process-wide
    ''' environment variable. The xUnit "SimulatedDevices" collection keeps these tests from running
    ''' in parallel with other classes that set the same variable.
    ''' </summary>
    Public Sub New()
        UseSimulatedDevices("Part007Devices.xml")
    End Sub

    ''' <summary>
    ''' Builds an SNMPv1 ping condition for the given range with a fixed community, one retry and
    ''' the standard SNMP port 161. Two conditions made here differ only in their addresses.
    ''' </summary>
    Private Shared Function PingRange(ByVal startAddress As String, ByVal endAddress As String) As SnmpV1Ping
        Dim ping As New SnmpV1Ping
        ping.StartAddress = startAddress
        ping.EndAddress = endAddress
        ping.CommunityName = "public"
        ping.Retry = 1
        ping.Port = 161
        Return ping
    End Function

    <Fact>
    Public Sub SearchReportsEachPrinterInTheRangeThenTheEndAndIgnoresASearchWhileSearching()
        ' Results arrive through DeviceDiscovered, one event per printer found, then a last event
        ' with IsEndDevice set that marks the end of the search.
        Dim explorer As New DeviceExplorer
        Dim found As New List(Of DeviceIdentity)
        Dim ended As New ManualResetEvent(False)
        AddHandler explorer.DeviceDiscovered, Sub(sender, e)
                                                  ' The lock guards the list because the events may
                                                  ' come from another thread. The end event signals
                                                  ' the wait and adds nothing to the list.
                                                  SyncLock found
                                                      If e.IsEndDevice Then ended.Set() Else found.Add(e.DiscoveredDevice)
                                                  End SyncLock
                                              End Sub
        Dim condition As New SearchConditionParameter
        condition.Timeout = 1
        condition.SearchConditions.Add(PingRange("127.0.0.20", "127.0.0.29"))
        ' Search has to return before the search finishes, because the test relies on the second
        ' call below arriving while this search is still running.
        explorer.Search(condition)

        ' A second search while the first runs does nothing, so .30 is not reported.
        Dim wider As New SearchConditionParameter
        wider.SearchConditions.Add(PingRange("127.0.0.1", "127.0.0.254"))
        explorer.Search(wider)

        ' WaitOne returns False if no end event comes within ten seconds, so a lost end event
        ' fails the test instead of hanging it.
        Assert.True(ended.WaitOne(10000))
        ' Sorting removes any dependence on the order in which the printers answered.
        Dim addresses = found.Select(Function(d) d.IpAddress).OrderBy(Function(a) a).ToList()
        Assert.Equal({"127.0.0.21", "127.0.0.22"}, addresses)
        ' Checks that a found identity carries the printer's product id, not just its address.
        Assert.Equal("1.3.6.1.4.1.18334.1.2.1.2.1.17.3.1", found.First(Function(d) d.IpAddress = "127.0.0.22").ProductId)
    End Sub

    <Fact>
    Public Sub CollectedSearchReportsThePrintersUnderTheBroadcastAddressTogether()
        Dim explorer As New DeviceExplorer
        Dim devices As DeviceIdentityList = Nothing
        Dim ended As New ManualResetEvent(False)
        ' With ReportTiming set to CollectDevices, results come in one AllDeviceDiscovered event
        ' that carries the whole list.
        AddHandler explorer.AllDeviceDiscovered, Sub(sender, e)
                                                     devices = DirectCast(e.Devices, DeviceIdentityList)
                                                     ended.Set()
                                                 End Sub
        Dim broadcast As New SnmpV1Broadcast
        broadcast.BroadcastAddress = "127.0.0.255"
        broadcast.CommunityName = "public"
        Dim condition As New SearchConditionParameter
        condition.ReportTiming = DiscoverEventTypes.CollectDevices
        condition.SearchConditions.Add(broadcast)
        explorer.Search(condition)

        Assert.True(ended.WaitOne(10000))
        ' The broadcast reaches all three printers of the file, including the one outside the ping
        ' range of the first test.
        Assert.Equal(3, devices.Count)
    End Sub

    <Fact>
    Public Sub TheSameConditionTwiceIsRefused()
        Dim explorer As New DeviceExplorer
        Dim condition As New SearchConditionParameter
        condition.SearchConditions.Add(PingRange("127.0.0.20", "127.0.0.29"))
        condition.SearchConditions.Add(PingRange("127.0.0.30", "127.0.0.39"))
        ' The two conditions have ranges that do not overlap, yet Search still refuses them
        ' together.
        Assert.Throws(Of SameSearchConditionExistException)(Sub() explorer.Search(condition))

        ' The refused search must not leave the explorer busy.
        Dim ended As New ManualResetEvent(False)
        ' Only the end event matters here, so found devices are ignored.
        AddHandler explorer.DeviceDiscovered, Sub(sender, e) If e.IsEndDevice Then ended.Set()
        Dim again As New SearchConditionParameter
        again.Timeout = 1
        again.SearchConditions.Add(PingRange("127.0.0.20", "127.0.0.29"))
        ' If the refused call had left the explorer marked as searching, this search would be
        ' ignored as in the first test, and the wait would time out.
        explorer.Search(again)
        Assert.True(ended.WaitOne(10000))
    End Sub

    <Fact>
    Public Sub SdkErrorCodesBecomeTheirExceptions()
        ' errorHandler is non-public, so it is found by reflection. Invoke wraps whatever the
        ' handler throws in TargetInvocationException, and the lambda unwraps InnerException to
        ' return the mapped exception.
        Dim handler As MethodInfo = GetType(DeviceExplorer).GetMethod("errorHandler", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim explorer As New DeviceExplorer
        Dim raised = Function(code As Integer) Assert.Throws(Of TargetInvocationException)(Sub() handler.Invoke(explorer, New Object() {code})).InnerException
        Assert.IsType(Of PasswordErrorException)(raised(23))
        Assert.IsType(Of DeviceConnectException)(raised(5))
    End Sub

End Class
