Imports System.IO
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.RightFaxLibrary.Sif
Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.SetupTool.View.Wizard
Imports DRADEVIO.SetupTool.View.Wizard.LogManagementWizard
Imports DRADEVIO.SetupTool.View.Wizard.PhoneBookWizard
Imports Xunit

''' <summary>
''' The log management and phonebook wizards, step by step through the wizard engine,
''' against a local FTP server and (phonebook) a simulated printer of Part006WizardDevices.xml.
''' </summary>
<Collection("SimulatedDevices")>
Public Class Part006WizardTests
    Inherits Part006UiTestBase

    ''' <summary>
    ''' The base constructor has already set up the data folder, the resources and the driver. This
    ''' only picks the devices.
    ''' </summary>
    Public Sub New()
        UseSimulatedDevices("Part006WizardDevices.xml")
    End Sub

    ''' <summary>
    ''' The wizard keeps its current page in currStage. It is read again after each Next because
    ''' Next replaces it.
    ''' </summary>
    Private Function Stage(ByVal wizard As WizardBaseForm) As SceneStageBase
        Return CType(Member(wizard, "currStage"), SceneStageBase)
    End Function

    Private Shared Function Row(ByVal list As ListView, ByVal column As Integer, ByVal text As String) As ListViewItem
        ' Returns the first row whose sub-item at that column has the text. First throws when no
        ' row matches.
        Return list.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(column).Text = text)
    End Function

    <Fact>
    Public Sub LogWizardSavesTheTickedFolderAndEmptiesItOnTheServer()
        Dim dir As String = Path.Combine(Root, "ftp")
        Directory.CreateDirectory(Path.Combine(dir, "NIF", "127.0.0.5"))
        Directory.CreateDirectory(Path.Combine(dir, "NIF", "127.0.0.6"))
        File.WriteAllText(Path.Combine(dir, "NIF", "127.0.0.5", "a.nif"), "<Nif>A</Nif>")
        File.WriteAllText(Path.Combine(dir, "NIF", "127.0.0.5", "b.nif"), "<Nif>B</Nif>")
        File.WriteAllText(Path.Combine(dir, "NIF", "127.0.0.6", "c.nif"), "<Nif>C</Nif>")
        Dim servers As New FtpServerSettingList
        servers.Add(StartFtp(dir, "RF1"))
        Dim devices As New DeviceIdList
        devices.Add(New DeviceId With {.IpAddress = "127.0.0.5", .RegistName = "Front desk"})
        Dim wizard As New LogManagementWizardBase With {.ResourceManager = ResMan, .ServerList = servers, .TargetDeviceList = devices}
        wizard.Show(Owner)

        ' Step 1: nothing ticked is refused; selecting the server lists its folders over FTP.
        Click(wizard, "btnNext_Acs")
        ' With nothing ticked, Next shows NoSelectedDevice and stays on step 1.
        Assert.Equal({Message("Error.NoSelectedDevice")}, Messages)
        Dim tree As TreeView = CType(Member(Stage(wizard), "trvLogManagement_No"), TreeView)
        tree.SelectedNode = tree.Nodes(0).Nodes(0)
        Dim folders As ListView = CType(Member(Stage(wizard), "lvwDevice_No"), ListView)
        Assert.Equal(2, folders.Items.Count)
        ' Column 3 holds the folder's IP and column 1 the registered name taken from the device
        ' list.
        Assert.Equal("Front desk", Row(folders, 3, "127.0.0.5").SubItems(1).Text)
        Row(folders, 3, "127.0.0.5").Checked = True
        Click(wizard, "btnNext_Acs")

        ' Step 2 confirms the ticked folder with its server.
        Assert.Equal("RF1", CType(Member(Stage(wizard), "lvwDevice_No"), ListView).Items.Cast(Of ListViewItem)().Single().SubItems(4).Text)
        Click(wizard, "btnNext_Acs")

        ' Step 3: Next is off until a save folder is chosen; then the logs are saved and deleted.
        Assert.False(CType(Member(wizard, "btnNext_Acs"), Button).Enabled)
        Dim saveDir As String = Directory.CreateDirectory(Path.Combine(Root, "logs")).FullName
        ' The private savePath is set directly in place of the folder dialog, and Next is enabled
        ' by hand as the dialog's result would.
        SetField(Stage(wizard), "savePath", saveDir)
        Stage(wizard).ChangeNextButtonStatus(True)
        Click(wizard, "btnNext_Acs")

        Dim saved As String = Directory.GetFiles(saveDir).Single()
        ' The file name is server name, IP and a 14-digit timestamp, ending in .xml.
        Assert.Matches("RF1_127\.0\.0\.5_\d{14}\.xml$", saved)
        Dim log As String = File.ReadAllText(saved)
        Assert.Contains("<Nif>A</Nif>", log)
        Assert.Contains("<Nif>B</Nif>", log)
        Assert.DoesNotContain("<Nif>C</Nif>", log)
        Assert.Equal({"127.0.0.6"}, Directory.GetDirectories(Path.Combine(dir, "NIF")).Select(Function(d) Path.GetFileName(d)))

        ' Step 4 ends the wizard.
        Assert.IsType(Of EndManagementPanel)(Stage(wizard))
        Click(wizard, "btnNext_Acs")
        Assert.Equal(DialogResult.OK, wizard.DialogResult)
        wizard.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the phonebook wizard to its destination step: ticks F1 and E1 (group Sales) and F2
    ''' (group Support), drops F2 on the confirm step, lets chooseDestination set the destination
    ''' and presses Next; returns the finish page's message.
    ''' </summary>
    Private Function RunPhonebook(ByVal devices As DeviceIdList, ByVal chooseDestination As Action(Of SceneStageBase)) As String
        ' The folder is the same for each call. Each call rewrites Rightfax.sif and starts a new
        ' FTP server, and Dispose kills them all.
        Dim dir As String = Path.Combine(Root, "ftp")
        Directory.CreateDirectory(Path.Combine(dir, "SIF"))
        Dim sif As New SIFType
        ' The data has two users in groups Sales and Support with three entries: F1 and E1 under
        ' Sales, F2 under Support.
        sif.UserList = {
            New UserPhonebookType With {.ID = "u1", .Name = "User One", .GroupID = "Sales", .PhoneBook = {
                New PhoneBookEntryType With {.Type = PhoneBookItemType.Fax, .ID = "F1", .Name = "Alice", .Address = "0311112222"},
                New PhoneBookEntryType With {.Type = PhoneBookItemType.Email, .ID = "E1", .Name = "Bob", .Address = "bob@example.com"}}},
            New UserPhonebookType With {.ID = "u2", .Name = "User Two", .GroupID = "Support", .PhoneBook = {
                New PhoneBookEntryType With {.Type = PhoneBookItemType.Fax, .ID = "F2", .Name = "Carol", .Address = "0399998888"}}}}
        XmlSerializeUtility.Save(Path.Combine(dir, "SIF", "Rightfax.sif"), sif)
        Dim servers As New FtpServerSettingList
        servers.Add(StartFtp(dir, "RF1"))
        Dim wizard As New PhoneBookWizardBase With {.ResourceManager = ResMan, .ServerList = servers, .TargetDeviceList = devices}
        wizard.Show(Owner)

        ' Step 1: expanding the server reads its phonebook; each group lists its users' entries.
        Click(wizard, "btnNext_Acs")
        ' Next with no address ticked shows NoSelectedAddress and stays on step 1.
        Assert.Equal({Message("Error.NoSelectedAddress")}, Messages)
        Dim tree As TreeView = CType(Member(Stage(wizard), "trvServerList_No"), TreeView)
        Dim server As TreeNode = tree.Nodes(0).Nodes(0)
        server.Expand()
        ' Group order is not asserted, hence the sort.
        Assert.Equal({"Sales", "Support"}, server.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).OrderBy(Function(t) t))
        Dim entries As ListView = CType(Member(Stage(wizard), "lvwAddressList_No"), ListView)
        For Each group As TreeNode In server.Nodes
            ' Selecting a group refills the entry list with that group's entries, which are then
            ' all ticked.
            tree.SelectedNode = group
            For Each item As ListViewItem In entries.Items
                item.Checked = True
            Next
        Next
        Click(wizard, "btnNext_Acs")

        ' Step 2 lists the ticked entries by ID and drops F2.
        Dim confirm As ListView = CType(Member(Stage(wizard), "lvwAddress_No"), ListView)
        ' The confirm list is ordered by ID, so index 2 is F2.
        Assert.Equal({"E1", "F1", "F2"}, confirm.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        confirm.Items(2).Selected = True
        ' Delete belongs to the page, so it is clicked on the stage rather than on the wizard.
        Click(Stage(wizard), "btnDelete_Acs")
        Click(wizard, "btnNext_Acs")

        ' Step 3: the destination, then Next writes.
        chooseDestination(Stage(wizard))
        Click(wizard, "btnNext_Acs")
        ' The first Next writes and shows the result page, whose message is read here. The second
        ' Next closes the wizard with OK, on the error page as well.
        Dim result As String = Text(Stage(wizard), "lblMessage")
        Click(wizard, "btnNext_Acs")
        Assert.Equal(DialogResult.OK, wizard.DialogResult)
        wizard.Dispose()
        Return result
    End Function

    <Fact>
    Public Sub PhonebookWizardExportsTheConfirmedEntriesToACsvFile()
        Dim file As String = Path.Combine(Root, "book.csv")
        RunPhonebook(New DeviceIdList, Sub(destination)
                                           CType(Member(destination, "chkIsSaveFile_Acs"), CheckBox).Checked = True
                                           ' The file path and format index are set in place of
                                           ' the save dialog, and Next is enabled by hand.
                                           SetField(destination, "path", file)
                                           SetField(destination, "saveFormatIndex", 1)
                                           destination.ChangeNextButtonStatus(True)
                                       End Sub)
        Dim lines As String() = IO.File.ReadAllLines(file)
        ' The three lines are a first line, F1 and E1. F2 was dropped on the confirm step.
        Assert.Equal(3, lines.Length)
        Assert.EndsWith(",""F1"",""Alice"",""0311112222""", lines(1))
        Assert.EndsWith(",""E1"",""Bob"",""bob@example.com""", lines(2))
    End Sub

    <Fact>
    Public Sub PhonebookWizardRegistersTheEntriesInThePrinterOrEndsOnTheErrorPage()
        Dim printer As New DeviceId With {.IpAddress = "127.0.0.70", .IsDevicePasswordSave = True}
        printer.DeviceOperator.Password = "7070"
        Dim devices As New DeviceIdList
        devices.Add(printer)
        ' The device dialog lists the registered printers; OK takes the selected one.
        Dim pickPrinter As Action(Of SceneStageBase) = Sub(destination)
                                                          Steps.Enqueue(Function()
                                                                            Dim dialog As DeviceSelectDialog = OpenForm(Of DeviceSelectDialog)()
                                                                            If dialog Is Nothing Then Return False
                                                                            Click(dialog, "btnOk_Acs")
                                                                            Return True
                                                                        End Function)
                                                          Click(destination, "btnDevice_AcsD")
                                                          Assert.Equal("127.0.0.70", Text(destination, "txtDevice_No"))
                                                      End Sub

        Assert.Equal(ResMan.GetString("DRADEVIO.SetupTool.View.Wizard.PhoneBookWizard.EndWizardPanel.lblMessage"), RunPhonebook(devices, pickPrinter))
        ' This is the simulated printer's address book, the same object across runs, so later
        ' counts include what earlier runs wrote.
        Dim book = DRADEVIO.Stubs.SimulatedDevices.Find("127.0.0.70").AddressBook
        Assert.Equal(2, book.Count)
        Assert.Equal("Alice", book(1).Name)
        Assert.Equal("0311112222", book(1).SendConfiguration.AddressInfo.FaxMode.PhoneNumber)
        Assert.Equal("bob@example.com", book(2).SendConfiguration.AddressInfo.EmailMode.To)

        ' A wrong admin password is reported as such, then the wizard's error page; nothing is written.
        printer.DeviceOperator.Password = "wrong"
        Messages.Clear()
        Assert.Equal(ResMan.GetString("DRADEVIO_SetupTool_Message_WizardError"), RunPhonebook(devices, pickPrinter))
        Assert.Equal(Message("Error.Password"), Messages.Last())
        ' The count stays at 2, so the failed run wrote nothing.
        Assert.Equal(2, book.Count)

        ' A full address book refuses the second entry: the wizard ends on its error page.
        printer.DeviceOperator.Password = "7070"
        book.Clear()
        Messages.Clear()
        ' With room for one entry, F1 is stored and E1 is refused, which sends the wizard to its
        ' error page.
        DRADEVIO.Stubs.SimulatedDevices.Find("127.0.0.70").AddressBookSize = 1
        Assert.Equal(ResMan.GetString("DRADEVIO_SetupTool_Message_WizardError"), RunPhonebook(devices, pickPrinter))
        Assert.Equal(1, book.Count)
    End Sub

End Class
