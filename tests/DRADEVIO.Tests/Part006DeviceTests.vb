Imports System.IO
Imports System.Reflection
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.Devices.Mosel
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Security
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool
Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.SetupTool.View
Imports DRADEVIO.SetupTool.View.DeviceManagement
Imports Xunit

''' <summary>
''' 006 device list and registration, through the forms' own handlers on the printers of
''' Part006DeviceDevices.xml. The per-user SystemData folder (DeviceList.xml) is the test's own
''' (XDG_DATA_HOME). Message boxes and the dialogs a handler opens are answered by <see cref="Dialogs"/>.
''' </summary>
<Collection("SimulatedDevices")>
Public Class Part006DeviceTests
    Implements IDisposable

    ''' <summary>
    ''' One resource manager serves every view the tests open, SetupToolShared and Message. The
    ''' texts the tests expect are therefore read from the same en-US resources the forms display.
    ''' </summary>
    Private ReadOnly resMan As New ResourceManagerWrapper(GetType(MainForm).Assembly, "DRADEVIO.SetupTool", "en-US")
    ''' <summary>
    ''' Captured before the constructor overrides the variable, so Dispose can restore the previous
    ''' value, including Nothing when it was unset.
    ''' </summary>
    Private ReadOnly oldData As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
    ''' <summary>
    ''' A GUID in "N" format (32 hex digits, no dashes) gives each test instance a folder of its own
    ''' under the temp path, so parallel or leftover runs never share a DeviceList.xml.
    ''' </summary>
    Private ReadOnly data As String = Path.Combine(Path.GetTempPath(), "Part006Device_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Set in the constructor from BaseForm's SystemDataDirectory. LoadDeviceList reads
    ''' DeviceList.xml from this folder.
    ''' </summary>
    Private ReadOnly local As String

    ''' <summary>
    ''' xUnit builds a new instance for each Fact and disposes it afterwards, so every test starts
    ''' from its own empty data folder with fresh copies of Oid.xml and SetupTool.config.
    ''' </summary>
    Public Sub New()
        ' Order matters: the variable is set before the BaseForm below is created, so that its
        ' SystemDataDirectory resolves to the test's per-user folder and not the real one.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", data)
        UseSimulatedDevices("Part006DeviceDevices.xml")
        ' Assigned before any form is built, so forms that take their texts through
        ' SetupToolShared use the same resources as resMan.
        SetupToolShared.ResourceLoader = resMan
        local = New BaseForm().SystemDataDirectory
        ' CreateDirectory is a no-op when the folder exists, so this also works when the path is
        ' already present.
        Directory.CreateDirectory(local)
        For Each name As String In {"Oid.xml", "SetupTool.config"}
            ' Overwrite is True, so a copy already in place is replaced instead of raising
            ' IOException.
            File.Copy(Path.Combine(ProgramSource(), "SystemData", name), Path.Combine(local, name), True)
        Next
        ' The connection check reads Oid.xml beside the program (here the shadow-copied assembly).
        Dim beside As String = Path.Combine(Path.GetDirectoryName(GetType(BaseForm).Assembly.Location), "SystemData")
        ' This folder lies beside the loaded assembly, outside data, so Dispose leaves it in
        ' place. The next run simply overwrites the copy.
        Directory.CreateDirectory(beside)
        File.Copy(Path.Combine(ProgramSource(), "SystemData", "Oid.xml"), Path.Combine(beside, "Oid.xml"), True)
    End Sub

    ''' <summary>
    ''' Undoes the constructor: the environment variable goes back first, then the per-test folder
    ''' is removed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", oldData)
        ' The recursive delete removes DeviceList.xml and everything else written under data. The
        ' Exists check keeps Dispose from throwing if the folder was never made.
        If Directory.Exists(data) Then Directory.Delete(data, True)
    End Sub

#Region "helpers"
    ''' <summary>
    ''' PerformClick raises Click only when the button can be selected (enabled and visible). A
    ''' disabled button therefore silently does nothing, which is why the search steps call myIdle
    ''' first. A handler that opens a modal window blocks here until Dialogs closes it.
    ''' </summary>
    Private Shared Sub Click(ByVal form As Form, ByVal button As String)
        [Get](Of Button)(form, button).PerformClick()
    End Sub

    ''' <summary>
    ''' Setting Text raises TextChanged, so any handler bound to the box reacts as if the user had
    ''' typed.
    ''' </summary>
    Private Shared Sub Type(ByVal form As Form, ByVal box As String, ByVal text As String)
        [Get](Of TextBox)(form, box).Text = text
    End Sub

    ''' <summary>Answers message boxes with Answer (keeping their texts) and runs OnForm once for
    ''' each other form that opens and shows. Two timers: a timer does not tick again while its own
    ''' Tick runs, and OnForm may open message boxes. After Limit every form opened since is
    ''' cancelled and noted in Texts, so a dialog nobody answers fails the test instead of hanging it.</summary>
    Private Class Dialogs
        Implements IDisposable
        ''' <summary>
        ''' Collects, in order, the text of each answered message box plus a "Not answered:
        ''' TypeName" entry for each form cancelled after Limit. The tests compare this list to
        ''' expected messages.
        ''' </summary>
        Public ReadOnly Texts As New List(Of String)
        ''' <summary>
        ''' Read on every tick, so changing it between two handler calls changes the answer for the
        ''' next box only. The delete test relies on this to answer No and then Yes.
        ''' </summary>
        Public Answer As DialogResult = DialogResult.OK
        ''' <summary>
        ''' While Nothing, no form is handled; only message boxes are answered.
        ''' </summary>
        Public OnForm As Action(Of Form)
        ''' <summary>
        ''' A form that is not yet Ready is retried on the next tick. The search tests use this to
        ''' wait for isSearchEnd before reading results.
        ''' </summary>
        Public Ready As Func(Of Form, Boolean) = Function(f) True
        ''' <summary>
        ''' Measured from when this Dialogs was constructed, not from when the form opened.
        ''' </summary>
        Public Limit As TimeSpan = TimeSpan.FromSeconds(60)
        ''' <summary>
        ''' Forms that OnForm must not run on: the known and already-open forms, and each form once
        ''' it has been handled.
        ''' </summary>
        Private ReadOnly seen As New List(Of Form)
        ''' <summary>
        ''' Snapshot of the forms present at construction. These are never cancelled by the Limit
        ''' rule, so the test's own windows survive.
        ''' </summary>
        Private ReadOnly before As New List(Of Form)
        Private ReadOnly started As Date = Date.Now
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread through the message loop. It therefore
        ''' fires while a handler is blocked inside ShowDialog or MessageBox.Show, which is when
        ''' dialogs need answering.
        ''' </summary>
        Private WithEvents boxes As New Timer With {.Interval = 100}
        Private WithEvents forms As New Timer With {.Interval = 100}

        ''' <summary>
        ''' Forms passed in are treated as pre-existing even if they are not yet in
        ''' Application.OpenForms.
        ''' </summary>
        Public Sub New(ByVal ParamArray known As Form())
            seen.AddRange(known)
            seen.AddRange(Application.OpenForms.Cast(Of Form)())
            before.AddRange(seen)
            boxes.Start()
            forms.Start()
        End Sub

        Private Sub boxes_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles boxes.Tick
            ' Iterates over a copy, because setting DialogResult closes a modal form and changes
            ' OpenForms during the loop.
            For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                ' The Limit branch comes first, so after 60 seconds any new form still without a
                ' result is cancelled rather than answered, message boxes included. For example, a
                ' search window never Ready would yield "Not answered: DeviceSearchView".
                If Date.Now - started > Limit AndAlso Not before.Contains(f) AndAlso f.DialogResult = DialogResult.None Then
                    Texts.Add("Not answered: " & f.GetType().Name)
                    f.DialogResult = DialogResult.Cancel
                ElseIf f.GetType().Name.Contains("MessageBox") AndAlso f.DialogResult = DialogResult.None Then
                    ' Where the box type has a private msgbox_text field, its value is the body
                    ' text. Otherwise the form caption is recorded instead.
                    Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                    Texts.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                    ' Setting DialogResult on a modal form ends its loop, and that value becomes
                    ' the result the handler sees.
                    f.DialogResult = Answer
                End If
            Next
        End Sub

        Private Sub forms_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles forms.Tick
            For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                ' Only visible, not-yet-handled, non-message-box forms pass, and only once Ready
                ' accepts them. Failing any condition just defers the form to a later tick.
                If Not f.GetType().Name.Contains("MessageBox") AndAlso f.Visible AndAlso Not seen.Contains(f) AndAlso OnForm IsNot Nothing AndAlso Ready(f) Then
                    ' Recorded before OnForm runs, so the form is handled exactly once even if
                    ' OnForm leaves it open.
                    seen.Add(f)
                    OnForm(f)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Stops both timers. The tests dispose Dialogs once the handler under test has returned.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            boxes.Dispose()
            forms.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Builds the full resource key. For example, "Error.Password" is looked up as
    ''' "DRADEVIO.SetupTool.Message.Error.Password".
    ''' </summary>
    Private Function Message(ByVal id As String) As String
        Return resMan.GetString("DRADEVIO.SetupTool.Message." & id)
    End Function

    Private Shared Function NewId(ByVal address As String, ByVal name As String, ByVal mac As String) As DeviceId
        Return New DeviceId With {.IpAddress = address, .RegistName = name, .MacAddress = mac, .ProductName = "Test MFP", .SysName = "MFP-" & name}
    End Function

    ''' <summary>
    ''' Returns one column's text for every row in the list's current item order, so sort checks see
    ''' the displayed order. Column 0 is the address.
    ''' </summary>
    Private Shared Function Rows(ByVal list As ListView, ByVal column As Integer) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(column).Text).ToArray()
    End Function

    ''' <summary>
    ''' Reads the file on each call, so the assertions check what the forms wrote to disk, not the
    ''' in-memory list.
    ''' </summary>
    Private Function LoadDeviceList() As DeviceIdList
        Return CType(XmlSerializeUtility.Load(Path.Combine(local, "DeviceList.xml"), GetType(DeviceIdList)), DeviceIdList)
    End Function

    ''' <summary>
    ''' Shown modelessly, so the test can call the window's handlers directly. The caller closes and
    ''' disposes it.
    ''' </summary>
    Private Function OpenRegistration(ByVal list As DeviceIdList) As DeviceRegistView
        Dim view As New DeviceRegistView
        view.ResourceManager = resMan
        view.TargetDeviceList = list
        view.Show()
        Return view
    End Function

    ''' <summary>The search ranges DeviceSearchView reads: one unicast range over the test printers.</summary>
    Private Sub SaveSearchRange(ByVal first As String, ByVal last As String)
        ' A DeviceSearchView is created only to read its SettingFileName, so the ranges are
        ' written to the same file the search window later loads.
        Dim manager As New CSnmpSettingManager([Get](Of String)(New DeviceSearchView(), "SettingFileName"))
        Dim setting As Hashtable = manager.CreateInstance(CSnmpSettingManager.SearchModeEnum.Ipv4Unitcast)
        setting(CSnmpSettingManager.KEY_IP) = first
        ' For this unicast range, the last address is stored under KEY_SUBNETMASK.
        setting(CSnmpSettingManager.KEY_SUBNETMASK) = last
        manager.SettingList.Add(setting)
        manager.Save()
    End Sub
#End Region

    <Fact>
    Public Sub DeviceListShowsTheRegisteredDevicesAndSortsByTheClickedColumn()
        ' Bravo is added before Alpha, so the unsorted list shows insertion order until a column
        ' is clicked.
        Dim list As New DeviceIdList
        list.Add(NewId("127.0.0.72", "Bravo", "m2"))
        list.Add(NewId("127.0.0.71", "Alpha", "m1"))
        Using view As New DeviceSelectView
            view.ResourceManager = resMan
            view.TargetDeviceList = list
            view.Show()
            Dim lvw As ListView = [Get](Of ListView)(view, "lvwDeviceList_No")
            ' The list shows address, model name, registered name, nickname.
            Assert.Equal({"127.0.0.72|Test MFP|Bravo|MFP-Bravo", "127.0.0.71|Test MFP|Alpha|MFP-Alpha"},
                         lvw.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray())
            ' A column click sorts by it, a second click reverses.
            [Call](view, "lvwDeviceList_No_ColumnClick", lvw, New ColumnClickEventArgs(2))
            ' Column 2 is the registered name: the first click gives ascending order, Alpha before
            ' Bravo.
            Assert.Equal({"Alpha", "Bravo"}, Rows(lvw, 2))
            [Call](view, "lvwDeviceList_No_ColumnClick", lvw, New ColumnClickEventArgs(2))
            Assert.Equal({"Bravo", "Alpha"}, Rows(lvw, 2))
            ' Refreshed after a registration change.
            list.Add(NewId("127.0.0.73", "Charlie", "m3"))
            ' Adding to the list alone does not change the view; SetDeviceListView rebuilds the
            ' rows from TargetDeviceList.
            view.SetDeviceListView()
            Assert.Equal(3, lvw.Items.Count)
            view.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OpenDeviceShowsTheSlotsThePrinterHolds()
        UseProgramResources(resMan)
        Dim devId As DeviceId = NewDeviceId(Of DeviceId)("127.0.0.72", "7272")
        devId.IsDevicePasswordSave = True
        devId.IsOpenApiPasswordSave = True
        ' The printer holds one application, in its slot 2.
        Dim app As New ApplicationInformation With {.Name = "Walkup", .Index = 2, .ServerSetting = New FtpServerSetting, .PanelFirstScreen = New SetupChildScreen}
        app.SetDefaultParameter()
        app.FaxSetting.FileFormat = ScanSetting.FileFormatTypes.Tiff
        ' The Walkup application is written to the simulated printer's slot 2 with overwrite,
        ' before Open Device reads the slots back.
        Call New DeviceFactory(resMan).GetDevice(devId).GetApplicationEditor(devId.DeviceOperator).Save(app, New AutoSaveCondition With {.IsOverWrite = True})

        Dim list As New DeviceIdList
        list.Add(devId)
        ' The host is passed to Dialogs as known, so it is neither handled nor cancelled.
        ' ApplicationView opens as its MDI child.
        Using host As New Form With {.IsMdiContainer = True}, d As New Dialogs(host)
            host.Show()
            Dim view As New DeviceSelectView With {.ResourceManager = resMan, .TargetDeviceList = list, .MdiParent = host}
            view.Show()
            ' Open Device acts on the selected row, here the only device.
            [Get](Of ListView)(view, "lvwDeviceList_No").Items(0).Selected = True
            ' Open Device reads the printer's slots 1 to 5 into the application window.
            [Call](view, "navigateOpenDeivce", view, EventArgs.Empty)
            ' Single fails the test if Open Device opened no ApplicationView, or more than one.
            Dim appView As ApplicationView = host.MdiChildren.OfType(Of ApplicationView)().Single()
            Assert.Equal({"01", "02 Walkup", "03", "04", "05"}, appView.trvApplication_No.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text.Trim()).ToArray())
            ' Opening must finish without any message box.
            Assert.Empty(d.Texts)
            appView.Close()
            view.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PasswordDialogRefusesAMismatchAndReturnsWhatWasTyped()
        Using pwd As New SinglePasswordView
            pwd.ResourceManager = resMan
            pwd.Explanation = "Admin"
            pwd.Show()
            Type(pwd, "txtName_No", "user")
            Type(pwd, "txtPassword_No", "secret")
            Type(pwd, "txtPassCheck_No", "other")
            Using d As New Dialogs(pwd)
                [Call](pwd, "btnOk_Click", pwd, EventArgs.Empty)
                ' "other" differs from "secret", so exactly one message box with the password
                ' error text appears.
                Assert.Equal({Message("Error.Password")}, d.Texts)
            End Using
            ' The refused attempt leaves the dialog open, so the same window is reused for the
            ' second try.
            Assert.Equal(DialogResult.None, pwd.DialogResult)

            Type(pwd, "txtPassCheck_No", "secret")
            [Get](Of CheckBox)(pwd, "chkSavePass_Acs").Checked = True
            [Call](pwd, "btnOk_Click", pwd, EventArgs.Empty)
            Assert.Equal(DialogResult.OK, pwd.DialogResult)
            Assert.Equal("user", pwd.UserName)
            Assert.Equal("secret", pwd.Password)
            Assert.True(pwd.IsSavePassword)
        End Using
    End Sub

    <Fact>
    Public Sub RegistrationWindowEditsAndDeletesTheSelectedDevice()
        Dim list As New DeviceIdList
        list.Add(NewId("127.0.0.71", "Alpha", "m1"))
        list.Add(NewId("127.0.0.72", "Bravo", "m2"))
        Dim view As DeviceRegistView = OpenRegistration(list)
        Dim lvw As ListView = [Get](Of ListView)(view, "lvwDeviceList_No")
        ' The registered devices are listed.
        Assert.Equal({"127.0.0.71", "127.0.0.72"}, Rows(lvw, 0))

        ' Edit opens the editor on the selected row; OK rewrites DeviceList.xml.
        lvw.Items(0).Selected = True
        ' OnForm runs on the editor window: it checks the address is prefilled from row 0, renames
        ' the device and confirms.
        Using d As New Dialogs(view)
            d.OnForm = Sub(f)
                           Assert.Equal("127.0.0.71", [Get](Of TextBox)(f, "txtAddress_No").Text)
                           Type(f, "txtRegiName_No", "Reception")
                           Click(f, "btnOk_Acs")
                       End Sub
            ' The edit handler stays blocked in the editor until OnForm clicks OK.
            [Call](view, "btnEdit_AcsD_Click", view, EventArgs.Empty)
        End Using
        ' The edited device keeps its place: Reception replaces Alpha ahead of Bravo.
        Assert.Equal({"Reception", "Bravo"}, LoadDeviceList().Cast(Of DeviceId)().Select(Function(i) i.RegistName).ToArray())

        ' Delete asks first; No keeps the device, Yes removes it from the file.
        lvw.Items(0).Selected = False
        lvw.Items(1).Selected = True
        Using d As New Dialogs(view)
            d.Answer = DialogResult.No
            [Call](view, "btnDelete_Acs_Click", view, EventArgs.Empty)
            ' Answered No, so the list still holds both devices.
            Assert.Equal(2, list.Count)
            d.Answer = DialogResult.Yes
            [Call](view, "btnDelete_Acs_Click", view, EventArgs.Empty)
            ' Each delete attempt asked once, with the same question text.
            Assert.Equal({Message("Question.Delete"), Message("Question.Delete")}, d.Texts)
        End Using
        Assert.Equal({"127.0.0.71"}, LoadDeviceList().Cast(Of DeviceId)().Select(Function(i) i.IpAddress).ToArray())
        Assert.Equal({"127.0.0.71"}, Rows(lvw, 0))
        view.Close()
        Assert.Equal(DialogResult.OK, view.DialogResult)
        view.Dispose()
    End Sub

    <Fact>
    Public Sub SearchRegistersTheSupportedPrintersInRangeAndRefusesOneAlreadyRegistered()
        SaveSearchRange("127.0.0.70", "127.0.0.73")
        Dim list As New DeviceIdList
        Dim view As DeviceRegistView = OpenRegistration(list)
        Dim found As String() = Nothing
        ' The search runs on opening; Select marks the highlighted rows, OK registers them.
        Dim pick As Func(Of String, Action(Of Form)) =
            Function(address) Sub(f)
                                  If Not TypeOf f Is DeviceSearchView Then Return
                                  Dim lvw As ListView = [Get](Of ListView)(f, "lvwSearchedDevice_No")
                                  found = Rows(lvw, 1).OrderBy(Function(s) s).ToArray()
                                  For Each item As ListViewItem In lvw.Items
                                      item.Selected = (address Is Nothing OrElse item.SubItems(1).Text = address)
                                  Next
                                  ' The window enables its buttons when the UI is idle, between the user's steps.
                                  [Call](f, "myIdle", f, EventArgs.Empty)
                                  ' Select and OK are clicked only after myIdle, since
                                  ' PerformClick ignores a disabled button.
                                  Click(f, "btnSelect_Acs")
                                  [Call](f, "myIdle", f, EventArgs.Empty)
                                  Click(f, "btnOk_Acs")
                              End Sub
        Using d As New Dialogs(view)
            ' Message boxes never reach Ready. Other windows are ready at once, but the search
            ' window waits until its search has ended, so its rows are complete.
            d.Ready = Function(f) Not TypeOf f Is DeviceSearchView OrElse [Get](Of Boolean)(f, "isSearchEnd")
            d.OnForm = pick(Nothing)
            [Call](view, "btnSearch_AcsD_Click", view, EventArgs.Empty)
            Assert.Empty(d.Texts)
        End Using
        ' The unsupported printer (127.0.0.73) is not offered.
        Assert.Equal({"127.0.0.71", "127.0.0.72"}, found)
        Dim saved As DeviceIdList = LoadDeviceList()
        ' Sorted so the check does not depend on the order in which the devices were saved.
        Assert.Equal({"00:20:6B:00:00:71", "00:20:6B:00:00:72"}, saved.Cast(Of DeviceId)().Select(Function(i) i.MacAddress).OrderBy(Function(s) s).ToArray())
        Assert.Equal("Test MFP 71", saved.Cast(Of DeviceId)().First(Function(i) i.IpAddress = "127.0.0.71").ProductName)

        ' A printer whose MAC address is registered already is refused and nothing is added.
        Using d As New Dialogs(view)
            d.Ready = Function(f) Not TypeOf f Is DeviceSearchView OrElse [Get](Of Boolean)(f, "isSearchEnd")
            d.OnForm = pick("127.0.0.72")
            [Call](view, "btnSearch_AcsD_Click", view, EventArgs.Empty)
            Assert.Equal({Message("Error.SameDevice")}, d.Texts)
        End Using
        ' The refused device left the file at the two devices from the first search.
        Assert.Equal(2, LoadDeviceList().Count)
        view.Close()
        view.Dispose()
    End Sub

    <Fact>
    Public Sub SearchRangeSetInTheSearchWindowIsSavedAndUsedByTheNextSearch()
        Dim view As DeviceRegistView = OpenRegistration(New DeviceIdList)
        Dim found As String() = Nothing
        Dim fileName As String = Nothing
        ' Search range: delete the default range and add IPv4 unicast 127.0.0.72 to .73;
        ' closing saves; Search again (Yes) searches the new range. Steps that open a modal window
        ' are posted, so the next window is handled when it shows.
        Using d As New Dialogs(view)
            ' Yes answers every message box in this block, including the question asking whether
            ' to search again.
            d.Answer = DialogResult.Yes
            d.Ready = Function(f) Not TypeOf f Is DeviceSearchView OrElse [Get](Of Boolean)(f, "isSearchEnd")
            d.OnForm = Sub(f)
                           Select Case f.GetType().Name
                               Case "DeviceSearchView"
                                   fileName = [Get](Of String)(f, "SettingFileName")
                                   ' The steps are posted, so OnForm returns and the forms timer's
                                   ' Tick ends. That tick cannot run again while it is running, so
                                   ' the windows these clicks open are only handled after it
                                   ' returns.
                                   f.BeginInvoke(New MethodInvoker(Sub()
                                                                       Click(f, "btnIpRange_AcsD")
                                                                       [Call](f, "myIdle", f, EventArgs.Empty)
                                                                       Click(f, "btnResearch_Acs")
                                                                       ' Read after the research over the new range. Only
                                                                       ' .72 is listed, as .73 is not offered.
                                                                       found = Rows([Get](Of ListView)(f, "lvwSearchedDevice_No"), 1)
                                                                       Click(f, "btnCancel_Acs")
                                                                   End Sub))
                               Case "SettingList"
                                   f.BeginInvoke(New MethodInvoker(Sub()
                                                                       ' Selecting row 0, the default range, and refreshing
                                                                       ' the buttons enables Remove.
                                                                       [Get](Of ListView)(f, "DeviceDataGridView").Items(0).Selected = True
                                                                       [Call](f, "updateButtonEnable")
                                                                       Click(f, "btnRemove_Acs")
                                                                       ' New opens the mode choice, answered by the
                                                                       ' SelectModeDialog case, then the range dialog.
                                                                       Click(f, "btnNew_AcsD")
                                                                       Click(f, "btnClose_Acs")
                                                                   End Sub))
                               Case "SelectModeDialog"
                                   [Get](Of RadioButton)(f, "rdoIpv4Unicast").Checked = True
                                   Click(f, "btnOK")
                               Case "V4UnicastSettingDialog"
                                   Type(f, "txtIP", "127.0.0.72")
                                   Type(f, "txtIPTo", "73")
                                   Click(f, "btnOK")
                           End Select
                       End Sub
            [Call](view, "btnSearch_AcsD_Click", view, EventArgs.Empty)
            ' Two message boxes are expected; the second is the question to search again.
            Assert.Equal(2, d.Texts.Count)
            Assert.Equal(Message("Question.DeviceSearch"), d.Texts(1))
        End Using
        Assert.Equal({"127.0.0.72"}, found)
        ' A separate manager reads the saved file, showing the range was written when the settings
        ' window closed.
        Dim manager As New CSnmpSettingManager(fileName)
        manager.Init()
        ' Only the new range remains, because the default one was removed.
        Assert.Equal({"127.0.0.72"}, manager.SettingList.Cast(Of Hashtable)().Select(Function(h) CStr(h(CSnmpSettingManager.KEY_IP))).ToArray())
        view.Close()
        view.Dispose()
    End Sub

    <Fact>
    Public Sub RegisterByAddressChecksTheConnectionAndKeepsThePasswordEncrypted()
        Dim list As New DeviceIdList
        Dim view As DeviceRegistView = OpenRegistration(list)
        Dim texts As List(Of String) = Nothing
        Using d As New Dialogs(view)
            ' Kept in a local so the texts can be checked after d is disposed.
            texts = d.Texts
            d.OnForm = Sub(f)
                           Type(f, "txtAddress_No", "127.0.0.71")
                           Type(f, "txtRegiName_No", "Front desk")
                           ' A wrong admin password, then the right one.
                           Type(f, "txtPass_No", "wrong")
                           ' The wrong password gives the first password error. The right one then
                           ' gives the success message before the confirmation check.
                           Click(f, "btnConnect_Acs")
                           Type(f, "txtPass_No", "7171")
                           Click(f, "btnConnect_Acs")
                           ' A confirmation that differs is refused; the save box keeps the password.
                           Type(f, "txtPassCheck_No", "7170")
                           [Get](Of CheckBox)(f, "chkPassSave_Acs").Checked = True
                           Click(f, "btnOk_Acs")
                           Type(f, "txtPassCheck_No", "7171")
                           Click(f, "btnOk_Acs")
                       End Sub
            [Call](view, "btnIp_AcsD_Click", view, EventArgs.Empty)
        End Using
        ' In order: the wrong password, the successful connection, then the mismatched
        ' confirmation "7170".
        Assert.Equal({Message("Error.Password"), Message("Information.ConnectSuccess"), Message("Error.Password")}, texts)

        ' The password is stored encrypted in DeviceList.xml, read back decrypted.
        Dim saved As DeviceId = LoadDeviceList()(0)
        Assert.Equal("Front desk", saved.RegistName)
        Assert.True(saved.IsDevicePasswordSave)
        Assert.NotEqual("7171", saved.DeviceOperator.Password)
        ' Decoding with the device's MAC address as key returns the typed password.
        Assert.Equal("7171", CryptoRijndael.Decode(saved.MacAddress, saved.DeviceOperator.Password))

        ' The same address again is refused; an address where no printer answers cannot be checked.
        Using d As New Dialogs(view)
            d.OnForm = Sub(f)
                           Type(f, "txtAddress_No", "127.0.0.79")
                           Click(f, "btnConnect_Acs")
                           Type(f, "txtAddress_No", "127.0.0.71")
                           Click(f, "btnOk_Acs")
                           Click(f, "btnCancel_Acs")
                       End Sub
            [Call](view, "btnIp_AcsD_Click", view, EventArgs.Empty)
            Assert.Equal(2, d.Texts.Count)
            Assert.Equal(Message("Error.SameDevice"), d.Texts(1))
        End Using
        Assert.Equal(1, LoadDeviceList().Count)
        view.Close()
        view.Dispose()
    End Sub

    <Fact>
    Public Sub DetailSettingsKeepTheOpenApiAccountAndThePasswordOnlyWhenSaved()
        Dim devId As DeviceId = NewId("127.0.0.72", "Bravo", "m2")
        ' The same DeviceId goes through both passes, so the second pass (not saved) must clear
        ' the password stored by the first.
        For Each save As Boolean In {True, False}
            Using detail As New DeviceDetailSettingView
                detail.ResourceManager = resMan
                detail.TargetDevice = devId
                detail.Show()
                Type(detail, "txtId_No", "api")
                Type(detail, "txtPass_No", "apipass")
                Type(detail, "txtPassCheck_No", "apipass")
                [Get](Of CheckBox)(detail, "chkPassCheck_Acs").Checked = save
                Click(detail, "btnOk_Acs")
                Assert.Equal(DialogResult.OK, detail.DialogResult)
            End Using
            Assert.Equal("api", devId.OpenApiSetting.Account)
            ' With save off the password becomes an empty string, while the account is kept in
            ' both passes.
            Assert.Equal(If(save, "apipass", ""), devId.OpenApiSetting.Password)
            Assert.Equal(save, devId.IsOpenApiPasswordSave)
        Next
    End Sub

    <Fact>
    Public Sub AnUnhandledExceptionOnTheUiThreadIsLoggedAndReported()
        ' Error.log is expected under a Logs folder beside the program.
        Dim logs As String = Path.Combine(Application.StartupPath, "Logs")
        ' Records whether the folder was absent before the test, so only a folder this test
        ' created is deleted.
        Dim ownsLogs As Boolean = Not Directory.Exists(logs)
        Dim view As New DeviceSelectView
        view.ResourceManager = resMan
        view.TargetDeviceList = New DeviceIdList
        Try
            ' The window's message loop meets the exception; after the message the program ends its
            ' loop (Application.Exit), which ends ShowDialog here.
            Using d As New Dialogs(view)
                ' If the error handling fails to end the dialog, the safety timer closes it after
                ' 15 seconds so the test does not hang.
                Dim safety As New Timer With {.Interval = 15000}
                AddHandler safety.Tick, Sub() view.Close()
                Dim thrown As Boolean = False
                ' Only the first Paint throws. Repaints after the error box closes must not raise
                ' the error again.
                AddHandler view.Paint, Sub()
                                           If thrown Then Return
                                           thrown = True
                                           Throw New ApplicationException("Part006 error log")
                                       End Sub
                AddHandler view.Shown, Sub()
                                           safety.Start()
                                           ' Invalidate forces a Paint once the window is visible,
                                           ' so the exception is thrown inside the dialog's
                                           ' message loop.
                                           view.Invalidate()
                                       End Sub
                ' ShowDialog returns when the program ends the loop, or when the safety timer
                ' closes the window.
                view.ShowDialog()
                safety.Dispose()
                ' Exactly one box, the application error message, was answered.
                Assert.Equal({Message("ApplicationError")}, d.Texts)
            End Using
            Assert.Contains("Part006 error log", File.ReadAllText(Path.Combine(logs, "Error.log")))
        Finally
            view.Dispose()
            ' A Logs folder that already existed before the test is kept.
            If ownsLogs AndAlso Directory.Exists(logs) Then Directory.Delete(logs, True)
        End Try
    End Sub

End Class
