Imports System.Reflection
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.Devices.Mosel
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications.RightFaxNotification
Imports DRADEVIO.Framework.Devices.PanelCustomize
Imports DRADEVIO.Framework.Devices.UserSetting
Imports DRADEVIO.Framework.Utilities
Imports Xunit

''' <summary>
''' 008 device model: DeviceFactory, StandardModel and ApplicationEditor over the printer SDK
''' stand-in (stubs/) with the printers of Part008Devices.xml, each job as the program calls it, with
''' the program's string table.
''' </summary>
<Collection("SimulatedDevices")>
Public Class Part008Tests

    ''' <summary>
    ''' Loads the setup tool's own en-US string table from its assembly, so messages checked below
    ''' match what the program shows.
    ''' </summary>
    Private ReadOnly resMan As New ResourceManagerWrapper(GetType(DRADEVIO.SetupTool.View.ApplicationView).Assembly, "DRADEVIO.SetupTool", "en-US")

    ''' <summary>
    ''' The printers file is set before any DeviceFactory probes a printer.
    ''' </summary>
    Public Sub New()
        UseSimulatedDevices("Part008Devices.xml")
    End Sub

    ''' <summary>
    ''' Uses a new factory per call, so each device object starts fresh. The cast throws if the
    ''' probed printer does not yield a StandardModel.
    ''' </summary>
    Private Function Device(ByVal devId As DeviceIdentity) As StandardModel
        Return DirectCast(New DeviceFactory(resMan).GetDevice(devId), StandardModel)
    End Function

    ''' <summary>
    ''' An application as the device stores it: the OpenAPI link port is always 1 and the fax
    ''' resolution always enabled; the notifications in the order print, e-mail, file.
    ''' </summary>
    Private Shared Function NewApp(ByVal name As String, ByVal index As Integer) As ApplicationInformation
        ' Defaults are applied first. Every field compared later is then set explicitly after
        ' them.
        Dim app As New ApplicationInformation
        app.SetDefaultParameter()
        app.Name = name
        app.Index = index
        Dim ftp As New FtpServerSetting
        ftp.Address = "10.0.0.5"
        ftp.LoginId = "rf"
        ftp.LoginPassword = "secret"
        ftp.Port = 21
        app.ServerSetting = ftp
        ' These values match what the device stores, so Equals can succeed against the copy read
        ' back in the save tests.
        app.ApplicationAccess.Port = 1
        app.FaxSetting.FileFormat = ScanSetting.FileFormatTypes.Tiff
        app.FaxSetting.FileFormatEnabled = True
        app.FaxSetting.ResolutionEnabled = True

        Dim subject As New StringTypeItem
        subject.DefaultValue = name & " fax"
        subject.MaxLength = 32
        Dim rez As New SelectTypeItem
        rez.ItemType = ItemValueTypes.ChoiceType
        For Each schema As String In New String() {"Nrml", "Fine"}
            Dim choice As New ChoiceItem
            choice.Available = True
            choice.Schema = schema
            choice.Name = schema
            choice.OutputType = ChoiceOutputTypes.OutputTagAndData
            rez.Choices.Add(choice)
        Next
        rez.DefaultIndex = 2
        Dim screen As New SetupChildScreen
        ' The first screen holds a subject text item and a resolution choice item under the tags
        ' Sub and Rez, which the read-back test looks up.
        For Each item As SetupItem In New SetupItem() {New SetupItem With {.TagName = "Sub", .Text = "Subject", .Enabled = True, .Value = subject},
                                                         New SetupItem With {.TagName = "Rez", .Text = "Resolution", .Enabled = True, .Value = rez}}
            screen.Items.Add(item)
        Next
        app.PanelFirstScreen = screen

        Dim mail As New EmailNotification
        mail.Enabled = True
        mail.Timing = NotificationTimings.Always
        mail.ToAddress = "fax@example.com"
        ' The order matters: the clone test removes index 2, which is the file notification.
        app.RightFaxNotifications.Add(New PrintNotification)
        app.RightFaxNotifications.Add(mail)
        app.RightFaxNotifications.Add(New FileNotification)
        Return app
    End Function

    ''' <summary>
    ''' A blank slot has IsBlank set, an empty FTP setting and an empty screen. It serves as the
    ''' previous state and as the value for an emptied slot.
    ''' </summary>
    Private Shared Function BlankApp(ByVal index As Integer) As ApplicationInformation
        Dim app As New ApplicationInformation
        app.IsBlank = True
        app.Index = index
        app.ServerSetting = New FtpServerSetting
        app.PanelFirstScreen = New SetupChildScreen
        Return app
    End Function

    <Fact>
    Public Sub ProbingAPrinterFillsItsProductIdAndGivesAStandardModel()
        ' Probing writes ProductId into the identity passed in, so the same devId object is
        ' checked after GetDevice.
        Dim devId As DeviceIdentity = NewDeviceId(Of DeviceIdentity)("127.0.0.81", "8181")
        Dim dev As DeviceBaseInformation = New DeviceFactory(resMan).GetDevice(devId)
        Assert.IsType(Of StandardModel)(dev)
        Assert.Equal("1.3.6.1.4.1.18334.1.1.1.2.1.1.2.1", devId.ProductId)
    End Sub

    <Fact>
    Public Sub TheAdminPasswordLogsInAndAWrongOneRaisesPasswordError()
        Dim dev As StandardModel = Device(NewDeviceId(Of DeviceIdentity)("127.0.0.81", "8181"))
        ' ConnectDevice must come before Login. The right password's session is logged out before
        ' the wrong one is tried.
        dev.ConnectDevice()
        dev.Login(dev.Id.DeviceOperator)
        dev.logoutDevice(0)
        Dim wrong As New [Operator]
        wrong.Password = "0000"
        Assert.Throws(Of PasswordErrorException)(Sub() dev.Login(wrong))
        dev.disconnectDevice(0)
    End Sub

    <Fact>
    Public Sub GeneralInformationAndTheThreeFlagsAreReadAsBaseFormDoes()
        Dim dev As StandardModel = Device(NewDeviceId(Of DeviceIdentity)("127.0.0.81", "8181"))
        dev.ConnectDevice()
        dev.Login(dev.Id.DeviceOperator)
        ' The flags are read after login and before Get_Device_General, while the session is open,
        ' matching the order the base form uses.
        Dim flags As Boolean() = {dev.getIsFax, dev.getIsPrefixSuffix, dev.getIsHdd}
        dev.Get_Device_General()
        dev.logoutDevice(0)
        dev.disconnectDevice(0)
        Assert.Equal(New Boolean() {True, False, True}, flags)
    End Sub

    <Fact>
    Public Sub OneSavedApplicationReadsBackAloneAndInTheListOfSlots0To4()
        Dim dev As StandardModel = Device(NewDeviceId(Of DeviceIdentity)("127.0.0.81", "8181"))
        Dim app As ApplicationInformation = NewApp("Walkup", 2)
        Dim cond As New AutoSaveCondition
        cond.IsOverWrite = True
        ' The save goes through one editor and the read-back through a second one. This shows the
        ' data reached the device rather than staying in the first editor.
        dev.GetApplicationEditor(dev.Id.DeviceOperator).Save(app, cond)

        Dim editor As ApplicationEditorBase = dev.GetApplicationEditor(dev.Id.DeviceOperator)
        Assert.True(app.Equals(editor.GetApplication(2)))
        ' Reading slots 0 to 4 gives five entries. Slot 2 sits at list position 2 because the
        ' range starts at 0, and every other slot reads blank.
        Dim apps As ApplicationList = DirectCast(editor.GetApplicationList(0, 4), ApplicationList)
        Assert.Equal(5, apps.Count)
        Assert.Equal({True, True, False, True, True}, {apps(0).IsBlank, apps(1).IsBlank, apps(2).IsBlank, apps(3).IsBlank, apps(4).IsBlank})
        Assert.Equal("Walkup", apps(2).Name)

        ' An item replaced by another tag leaves the screen's lookup by tag.
        Dim screen As SetupChildScreen = DirectCast(app.PanelFirstScreen, SetupChildScreen)
        ' Replacing an item with one of a different tag must update the screen's tag lookup: Sub
        ' is no longer found, and Pw finds the new item.
        screen.Items(0) = New SetupItem With {.TagName = "Pw"}
        Assert.False(screen.ContainSchema("Sub"))
        Assert.Same(screen.Items(0), screen("Pw"))
    End Sub

    <Fact>
    Public Sub SaveAllWritesTheSlotsTheFaxButtonAndDeletesASlotEmptiedSinceReading()
        Dim dev As StandardModel = Device(NewDeviceId(Of DeviceIdentity)("127.0.0.82", "8282"))
        Dim cond As New AutoSaveCondition
        cond.IsOverWrite = True
        Dim before As New ApplicationList
        Dim first As New ApplicationList
        ' Slots 1 to 5 occupy list positions 0 to 4. The before list is all blank, and first holds
        ' applications in slots 1 and 3.
        For i As Integer = 1 To 5
            before.Add(BlankApp(i))
            first.Add(If(i = 1 OrElse i = 3, NewApp("App" & i, i), BlankApp(i)))
        Next
        first.ButtonName = "RightFax"
        first.DefaultIndex = 3
        ' The last argument is the state the slots were read in. The second call passes first
        ' there, so slot 3, filled in first and blank in second, counts as emptied since reading.
        dev.GetApplicationEditor(dev.Id.DeviceOperator).SaveAll(first, cond, before)

        ' Slot 3 is emptied, slot 1 rewritten: the device keeps slot 1 only.
        Dim second As ApplicationList = first.Clone()
        second(0).Name = "Renamed"
        ' Position 2 is slot 3, because positions count from 0 while slots here count from 1.
        second(2) = BlankApp(3)
        second.DefaultIndex = 1
        dev.GetApplicationEditor(dev.Id.DeviceOperator).SaveAll(second, cond, first)

        ' Reading slots 1 to 5 returns slot 1 at position 0, which should equal the renamed
        ' application.
        Dim apps As ApplicationList = DirectCast(dev.GetApplicationEditor(dev.Id.DeviceOperator).GetApplicationList(1, 5), ApplicationList)
        Assert.True(second(0).Equals(apps(0)))
        Assert.Equal({False, True, True, True, True}, {apps(0).IsBlank, apps(1).IsBlank, apps(2).IsBlank, apps(3).IsBlank, apps(4).IsBlank})
        Assert.Equal("RightFax", apps.ButtonName)
        ' The default index read back is the one from the second save, not the 3 from the first.
        Assert.Equal(1, apps.DefaultIndex)

        ' A copy differs from its source once its scan setting changes or it has a notification less.
        Dim copy As ApplicationInformation = first(0).Clone()
        ' Flips whatever value the original holds, so the copy differs regardless of the default.
        copy.ScanSetting.ResolutionEnabled = Not first(0).ScanSetting.ResolutionEnabled
        Assert.False(copy.Equals(first(0)))
        copy = first(0).Clone()
        copy.RightFaxNotifications.RemoveAt(2)
        Assert.False(copy.Equals(first(0)))
    End Sub

    <Fact>
    Public Sub AddressRegistrationStoresEachEntryUnderItsSpeedDialNumber()
        Dim dev As StandardModel = Device(NewDeviceId(Of DeviceIdentity)("127.0.0.83", "8383"))
        Dim addrs As New AddressInformationBaseList
        ' This name is longer than the device keeps; the stored entry holds only its first 24
        ' characters.
        addrs.Add(New User.AddressInformation With {.Index = 1, .Name = "Alice Anderson of the accounting department", .Address = "0311112222", .AddressType = AddressTypes.Fax})
        addrs.Add(New User.AddressInformation With {.Index = 2, .Name = "bob", .Address = "bob@example.com", .AddressType = AddressTypes.Email})

        ' AddressRegistration returns Nothing for this list, and the stored entries are then
        ' checked directly on the simulated printer.
        Assert.Null(dev.GetApplicationEditor(dev.Id.DeviceOperator).AddressRegistration(addrs))

        ' The printer's address book is keyed by each entry's Index, so book(1) is the fax entry
        ' and book(2) the e-mail entry.
        Dim book = DRADEVIO.Stubs.SimulatedDevices.Find("127.0.0.83").AddressBook
        Assert.Equal(2, book.Count)
        Assert.Equal("Alice Anderson of the ac", book(1).Name)
        ' A fax entry's number is stored under FaxMode, and an e-mail entry's address under
        ' EmailMode.
        Assert.Equal("0311112222", book(1).SendConfiguration.AddressInfo.FaxMode.PhoneNumber)
        Assert.Equal("bob@example.com", book(2).SendConfiguration.AddressInfo.EmailMode.To)
    End Sub

    <Fact>
    Public Sub AnUnknownAddressAndATimeOutRaiseTheConnectExceptions()
        ' An address absent from the printers file makes probing fail with a connect exception.
        Assert.Throws(Of DeviceConnectException)(Sub() Call New DeviceFactory(resMan).GetDevice(NewDeviceId(Of DeviceIdentity)("127.0.0.99", "")))
        Dim handler As MethodInfo = GetType(StandardModel).GetMethod("errorHandler", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Code 3 is passed through reflection, as in the search tests. The message must equal the
        ' timeout string from the program's own resources.
        Dim raised As Exception = Assert.Throws(Of TargetInvocationException)(Sub() handler.Invoke(Device(NewDeviceId(Of DeviceIdentity)("127.0.0.81", "8181")), New Object() {3})).InnerException
        Assert.IsType(Of DeviceConnectTimeOutException)(raised)
        Assert.Equal(resMan.GetString("DRADEVIO.SetupTool.Devices.Message.Log.Error.Timeout"), raised.Message)
    End Sub

    <Fact>
    Public Sub ALockHeldElsewhereRefusesSaveAllAndAMissingSlotReadsBlank()
        ' The holder keeps the device lock while a second model for the same address tries
        ' SaveAll. Finally releases the lock, session and connection even if the assertion fails,
        ' leaving the printer free for the read below.
        Dim holder As StandardModel = Device(NewDeviceId(Of DeviceIdentity)("127.0.0.84", "8484"))
        holder.ConnectDevice()
        holder.Login(holder.Id.DeviceOperator)
        Assert.True(holder.EnterDeviceLock(New DeviceLockParameterBase).Result)
        Try
            Dim dev As StandardModel = Device(NewDeviceId(Of DeviceIdentity)("127.0.0.84", "8484"))
            Dim apps As New ApplicationList
            apps.Add(NewApp("Locked", 1))
            ' SaveAll cannot take the lock while the holder has it, so it raises
            ' DeviceLockFailedException.
            Assert.Throws(Of DeviceLockFailedException)(Sub() dev.GetApplicationEditor(dev.Id.DeviceOperator).SaveAll(apps, New AutoSaveCondition, New ApplicationList))
        Finally
            holder.ExitDeviceLock(New ExitLockParameterBase)
            holder.logoutDevice(0)
            holder.disconnectDevice(0)
        End Try

        ' A slot with nothing stored reads back as an application with an empty name rather than
        ' failing. This editor is given an operator built with the same password.
        Dim missing As ApplicationBasicInformation = Device(NewDeviceId(Of DeviceIdentity)("127.0.0.84", "8484")).GetApplicationEditor(New [Operator] With {.Password = "8484"}).GetApplication(1)
        Assert.Equal("", missing.Name)
    End Sub

End Class
