Imports System.IO
Imports System.Reflection
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.Devices.Mosel
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool
Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.SetupTool.View
Imports DRADEVIO.SetupTool.View.Wizard.ApplicationWizard
Imports Xunit

''' <summary>
''' 006 application window: ApplicationView with its panels and the application
''' wizard, driven through the forms' own handlers on the printers of Part006Devices.xml. Message
''' boxes and the wizard dialog are answered by <see cref="Dialogs"/>.
''' </summary>
<Collection("SimulatedDevices")>
Public Class Part006ApplicationTests

    ''' <summary>
    ''' Messages are compared against texts from this resource set, the same one the forms are
    ''' given, in en-US.
    ''' </summary>
    Private ReadOnly resMan As New ResourceManagerWrapper(GetType(ApplicationView).Assembly, "DRADEVIO.SetupTool", "en-US")
    ''' <summary>
    ''' The application window is shown as an MDI child, which needs a container form.
    ''' </summary>
    Private ReadOnly host As New Form With {.IsMdiContainer = True}

    Public Sub New()
        ' Runs for each test, since xUnit creates the class anew for every one.
        UseSimulatedDevices("Part006Devices.xml")
        UseProgramResources(resMan)
        ' The wizard reads Template.xml from the per-user SystemData folder that the program's start fills.
        Dim data As String = New BaseForm().SystemDataDirectory
        Directory.CreateDirectory(data)
        ' Overwrite is on, so a Template.xml left by an earlier test does not make the copy fail.
        File.Copy(Path.Combine(ProgramSource(), "SystemData", "Template.xml"), Path.Combine(data, "Template.xml"), True)
        host.Show()
    End Sub

#Region "helpers"

    ''' <summary>The printer's five slots as DeviceSelectView prepares them for the window.</summary>
    Private Function ReadApps(ByVal dev As DeviceBaseInformation) As ApplicationList
        ' Reads the device's application list with the arguments 1 and COUNT_APP + 1; the tests
        ' below find five slots in it.
        Dim apps As ApplicationList = CType(dev.GetApplicationEditor(dev.Id.DeviceOperator).GetApplicationList(1, BaseForm.COUNT_APP + 1), ApplicationList)
        ' The list is prepared by DeviceSelectView's own setDefaultDataInSetupTool, so the window
        ' gets it in the same shape as after Open Device.
        [Call](New DeviceSelectView(), "setDefaultDataInSetupTool", apps)
        Return apps
    End Function

    ''' <summary>Opens the application window of a printer inside an MDI host, as Open Device does.</summary>
    Private Function Open(ByVal devId As DeviceId) As ApplicationView
        Dim dev As DeviceBaseInformation = New DeviceFactory(resMan).GetDevice(devId)
        Dim view As New ApplicationView
        view.ResourceManager = resMan
        Dim servers As New FtpServerSettingList
        ' The window's server list holds one FTP server entry.
        servers.Add(New FtpServerSetting With {.ServerName = "RF1", .Address = "127.0.0.1", .Port = 2121, .LoginId = "rf", .LoginPassword = "pw", .DataTxAddress = "in"})
        view.ServerList = servers
        ' TargetData hands over the device and its slots before the window is shown.
        view.TargetData(dev, ReadApps(dev))
        view.Tag = devId
        view.MdiParent = host
        view.Show()
        Return view
    End Function

    Private Shared Function Tree(ByVal view As ApplicationView) As TreeView
        Return view.trvApplication_No
    End Function

    ''' <summary>Selects a node (the shown panel commits its edits) and returns the new panel.</summary>
    Private Shared Function Choose(ByVal view As ApplicationView, ByVal node As TreeNode) As Control
        Tree(view).SelectedNode = node
        ' The view keeps the panel for the selected node in its contr member, so after the
        ' selection change it holds the new panel.
        Return [Get](Of Control)(view, "contr")
    End Function

    Private Shared Function AppNode(ByVal view As ApplicationView, ByVal slot As Integer) As TreeNode
        ' Nodes(0) is the device node and its children are the slots, so slot 0 is the one shown
        ' as 01.
        Return Tree(view).Nodes(0).Nodes(slot)
    End Function

    ''' <summary>Answers the dialogs that open while an action runs: message boxes (their texts are
    ''' kept) and the application wizard (driven by <see cref="Wizard"/>).</summary>
    Private Class Dialogs
        Implements IDisposable
        ''' <summary>
        ''' Message-box texts, in the order the boxes were seen.
        ''' </summary>
        Public ReadOnly Texts As New List(Of String)
        ''' <summary>
        ''' The result given to every message box; Yes when a question must be confirmed.
        ''' </summary>
        Public Answer As DialogResult = DialogResult.OK
        ''' <summary>
        ''' Runs once on the wizard window and is then cleared.
        ''' </summary>
        Public Wizard As Action(Of ApplicationWizardBase)
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, and the modal loops of message boxes and
        ''' dialogs keep processing its ticks. Dialogs opened by a handler under test are therefore
        ''' answered without another thread.
        ''' </summary>
        Private WithEvents timer As New Timer With {.Interval = 50}

        Public Sub New()
            timer.Start()
        End Sub

        Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
            ' Iterates over a copy because closing a form changes OpenForms.
            For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                ' Message boxes are recognised by type name. Their text comes from the non-public
                ' msgbox_text field when the type has it, else from the caption, and setting
                ' DialogResult closes the box with Answer.
                If f.GetType().Name.Contains("MessageBox") Then
                    Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                    Texts.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                    f.DialogResult = Answer
                ElseIf TypeOf f Is ApplicationWizardBase AndAlso Wizard IsNot Nothing AndAlso f.Visible Then
                    Dim w As Action(Of ApplicationWizardBase) = Wizard
                    ' Cleared before running, so a tick during the action's own button clicks
                    ' cannot start it again.
                    Wizard = Nothing
                    w(DirectCast(f, ApplicationWizardBase))
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping the timer keeps it from answering dialogs that belong to the next step.
            timer.Dispose()
        End Sub
    End Class

    Private Shared Sub NextStep(ByVal wizard As ApplicationWizardBase)
        ' PerformClick goes through the Next button's click handler, with the checks a user's
        ' click would meet.
        [Get](Of Button)(wizard, "btnNext_Acs").PerformClick()
    End Sub

    Private Shared Function Stage(ByVal wizard As ApplicationWizardBase) As Control
        ' The wizard shows one stage at a time, as the first control of pnlClient_No.
        Return [Get](Of Control)(wizard, "pnlClient_No").Controls(0)
    End Function

    ''' <summary>App > Add through the wizard: manual setup, the name, the extension items to use;
    ''' or, given a template, that template with its own name and items.</summary>
    Private Shared Sub AddApplication(ByVal view As ApplicationView, ByVal name As String, ByVal items As Integer(), Optional ByVal template As Integer = -1)
        ' The wizard's stages as driven here: manual setup or a template, then Next; the name,
        ' typed only for manual setup since a template brings its own, then Next; the extension
        ' items checked by list index, then Next; then two more Next clicks to finish. Nothing for
        ' items checks none.
        Using d As New Dialogs
            d.Wizard = Sub(w)
                           If template < 0 Then
                               [Get](Of RadioButton)(Stage(w), "rdoManual_Acs").Checked = True
                           Else
                               [Get](Of ComboBox)(Stage(w), "cmbTemplate_No").SelectedIndex = template
                           End If
                           NextStep(w)
                           If template < 0 Then [Get](Of TextBox)(Stage(w), "txtAppName_No").Text = name
                           NextStep(w)
                           Dim list As ListView = [Get](Of ListView)(Stage(w), "lvwItems_No")
                           For Each i As Integer In If(items, {})
                               list.Items(i).Checked = True
                           Next
                           NextStep(w)
                           NextStep(w)
                       End Sub
            ' mnuAdd_Click opens the wizard and stays in it until the Dialogs timer has driven it
            ' to the end.
            [Call](view, "mnuAdd_Click", view, EventArgs.Empty)
            ' No message box appeared, so every stage was accepted.
            Assert.Empty(d.Texts)
        End Using
    End Sub

    Private Shared Function Screen(ByVal app As ApplicationInformation) As SetupChildScreen
        ' The first panel screen is taken as the SetupChildScreen that holds the application's
        ' setup items.
        Return CType(app.PanelFirstScreen, SetupChildScreen)
    End Function
#End Region

    <Fact>
    Public Sub OpenAddEditEveryPanelKindWriteAndReadBack()
        ' Each test uses its own printer address, so the writes of one test cannot show in
        ' another.
        Dim devId As DeviceId = NewDeviceId(Of DeviceId)("127.0.0.61", "6161")
        Dim view As ApplicationView = Open(devId)
        ' The device node, five blank slots.
        Assert.Equal(5, Tree(view).Nodes(0).Nodes.Count)
        ' Before any node is chosen, the window shows the device information panel.
        Assert.IsType(Of SetupTool.View.ApplicationSetting.DeviceInformationPanel)([Get](Of Control)(view, "contr"))

        ' Add (ID, Auth, Sub, DSDT and CS in use) fills slot 1 with the four function nodes.
        Choose(view, AppNode(view, 0))
        ' The numbers are positions in the wizard's item list. The same positions index the
        ' extension node's children below: 7 for Auth, 9 for Sub, 10 for DSDT and 13 for CS.
        AddApplication(view, "Walkup", {0, 7, 9, 10, 13})
        Dim node As TreeNode = AppNode(view, 0)
        Assert.StartsWith("01 Walkup", node.Text)
        Assert.Equal(4, node.Nodes.Count)
        ' node.Nodes(1) holds the extension items; Nodes(0) is the server, Nodes(2) the scan and
        ' Nodes(3) the notification, as used below.
        Dim ext As TreeNode = node.Nodes(1)

        Using d As New Dialogs
            ' Device panel, root panel (rename shows in the tree at once), server panel.
            Dim device As Control = Choose(view, Tree(view).Nodes(0))
            [Get](Of TextBox)(device, "txtButtonName_No").Text = "RFax"
            ' Default index 0 is read back from the device at the end.
            [Get](Of ComboBox)(device, "cmbDefault_No").SelectedIndex = 0
            Dim root As Control = Choose(view, node)
            ' Renaming in the root panel updates the tree text without leaving the panel.
            [Get](Of TextBox)(root, "txtAppliName_No").Text = "Walkup2"
            Assert.StartsWith("01 Walkup2", node.Text)
            Dim server As Control = Choose(view, node.Nodes(0))
            [Get](Of TextBox)(server, "txtIpAddress_No").Text = "127.0.0.9"
            [Get](Of TextBox)(server, "txtFtpFilePath_No").Text = "in"
            [Get](Of TextBox)(server, "txtFtpUserId_No").Text = "rf"
            [Get](Of TextBox)(server, "txtFtpPassword_No").Text = "pw"
            [Get](Of TextBox)(server, "txtFtpPortNumber_No").Text = "2121"
            ' String, select, date/time and cover sheet editors.
            Dim subject As Control = Choose(view, ext.Nodes(9))
            [Get](Of TextBox)(subject, "txtValue_No").Text = "Fax"
            Dim auth As Control = Choose(view, ext.Nodes(7))
            Dim choices As ListView = [Get](Of ListView)(auth, "lvwItemList_No")
            choices.Items(1).Selected = True
            ' Selecting the second choice and pressing Default makes index 1 the default, which
            ' the read-back confirms.
            [Call](auth, "btnDefault_Click", auth, EventArgs.Empty)
            ' rdoNone turns off the default display of the device time, read back as
            ' DefaultDisplayDeviceTime False.
            [Get](Of RadioButton)(Choose(view, ext.Nodes(10)), "rdoNone_Acs").Checked = True
            [Get](Of TextBox)(Choose(view, ext.Nodes(13)), "txtValue_No").Text = "cover1"
            ' Scan (file type PDF), e-mail notification.
            Dim scan As Control = Choose(view, node.Nodes(2))
            ' The scan panel holds its editor in contrl; index 1 of the file type is PDF, as the
            ' read-back's PdfFormat shows.
            [Get](Of ComboBox)([Get](Of Control)(scan, "contrl"), "cmbValue_No").SelectedIndex = 1
            Dim notify As Control = Choose(view, node.Nodes(3))
            ' Moving the selection from the first notification row to the second brings up the
            ' e-mail editor in contrl.
            [Get](Of ListView)(notify, "lvwNotification_No").Items(0).Selected = False
            [Get](Of ListView)(notify, "lvwNotification_No").Items(1).Selected = True
            Dim email As Control = [Get](Of Control)(notify, "contrl")
            [Get](Of CheckBox)(email, "chkEmail_Acs").Checked = True
            [Get](Of TextBox)(email, "txtAddress_No").Text = "fax@example.com"
            ' Leaving for the device node commits the last panel; the slot's trailing " *" marks
            ' edits not yet written.
            Choose(view, Tree(view).Nodes(0))
            Assert.EndsWith(" *", node.Text)

            ' Write, then the printer holds what was written, read as Open Device reads it.
            view.btnWrite_AcsD_Click(view, EventArgs.Empty)
            ' Write ends without any message box and clears the unwritten mark.
            Assert.Empty(d.Texts)
            Assert.DoesNotContain(" *", node.Text)
        End Using
        ' Close drops the admin password that was not to be saved.
        view.Close()
        Assert.Equal("", devId.DeviceOperator.Password)

        ' A new factory and a new device id read what the printer holds, not the window's objects.
        Dim apps As ApplicationList = ReadApps(New DeviceFactory(resMan).GetDevice(NewDeviceId(Of DeviceId)("127.0.0.61", "6161")))
        Dim app As ApplicationInformation = apps(0)
        Assert.Equal("RFax", apps.ButtonName)
        Assert.Equal(0, apps.DefaultIndex)
        Assert.Equal("Walkup2", app.Name)
        Dim ftp As FtpServerSetting = CType(app.ServerSetting, FtpServerSetting)
        Assert.Equal({"127.0.0.9", "in", "rf", "pw", "2121"}, {ftp.Address, ftp.DataTxAddress, ftp.LoginId, ftp.LoginPassword, ftp.Port.ToString()})
        ' Finds a setup item by tag; First throws when the tag is missing, which fails the test.
        Dim item = Function(tag As String) Screen(app).Items.Cast(Of SetupItem)().First(Function(i) i.TagName = tag)
        Assert.Equal("Fax", CType(item("Sub").Value, StringTypeItem).DefaultValue)
        Assert.Equal(1, CType(item("Auth").Value, SelectTypeItem).DefaultIndex)
        Assert.False(CType(item("DSDT").Value, DateTimeTypeItem).DefaultDisplayDeviceTime)
        Assert.Equal("cover1", CType(item("CS").Value, StringTypeItem).DefaultValue)
        Assert.Equal(ScanSetting.FileFormatTypes.PdfFormat, app.FaxSetting.FileFormat)
        Dim mail As RightFaxNotification.EmailNotification = app.RightFaxNotifications.Cast(Of Object).OfType(Of RightFaxNotification.EmailNotification).First()
        Assert.True(mail.Enabled)
        Assert.Equal("fax@example.com", mail.ToAddress)
        ' Only slot 1 was used, so slot 2 is still blank.
        Assert.True(apps(1).IsBlank)
    End Sub

    <Fact>
    Public Sub WriteRefusesEmptySlotsAndMoreThanFifteenItemsAndPanelsRefuseDefineRuleBreaks()
        Dim devId As DeviceId = NewDeviceId(Of DeviceId)("127.0.0.62", "6262")
        Dim view As ApplicationView = Open(devId)
        Using d As New Dialogs
            ' With every slot blank, Write refuses with exactly one message.
            view.btnWrite_AcsD_Click(view, EventArgs.Empty)
            Assert.Single(d.Texts)
        End Using
        ' 16 items plus the print notification (2) are 18: three over.
        AddApplication(view, "Big", Enumerable.Range(0, 16).ToArray())
        Using d As New Dialogs
            view.btnWrite_AcsD_Click(view, EventArgs.Empty)
            ' The message is the ItemCountOver text with the excess count, 3, filled in.
            Assert.Equal({String.Format(resMan.GetString("DRADEVIO.SetupTool.Message.Error.ItemCountOver"), "3")}, d.Texts)
        End Using
        ' The refused write left the printer's first slot blank.
        Assert.True(ReadApps(New DeviceFactory(resMan).GetDevice(devId))(0).IsBlank)

        ' ServerSettingPanel.txtFtpPortNumber_No is 1 to 65535: the panel says so and the node shows the error.
        Dim server As TreeNode = AppNode(view, 0).Nodes(0)
        Using d As New Dialogs
            Dim panel As Control = Choose(view, server)
            ' The other server boxes get a value, so only the port fails its check.
            For Each box As String In {"txtIpAddress_No", "txtFtpFilePath_No", "txtFtpUserId_No", "txtFtpPassword_No"}
                [Get](Of TextBox)(panel, box).Text = "x"
            Next
            [Get](Of TextBox)(panel, "txtFtpPortNumber_No").Text = "70000"
            ' Leaving the panel checks it: 70000 is over 65535, so the range warning appears once
            ' and the server node gets a trailing " !".
            Choose(view, AppNode(view, 0))
            Assert.Equal({resMan.GetString("DRADEVIO.SetupTool.Message.Warning.NumberRangeOver")}, d.Texts)
        End Using
        Assert.EndsWith(" !", server.Text)
        ' An optional number box left empty passes.
        Assert.False(view.HasNumberTypeError(New TextBox, New Validation.NumberTypeValidation With {.IsNecessary = False, .MaxValue = 9}, False))
        view.Close()
    End Sub

    <Fact>
    Public Sub SaveImportClearAndMoveApplications()
        Dim view As ApplicationView = Open(NewDeviceId(Of DeviceId)("127.0.0.63", "6363"))
        Choose(view, AppNode(view, 0))
        AddApplication(view, "First", {0})
        ' appList is the window's own list, so later asserts see each change the window makes.
        Dim apps As ApplicationList = [Get](Of ApplicationList)(view, "appList")

        ' Save writes the list as File > Save File does; Clear empties the slot after asking, by the
        ' root panel's Clear button, which a used slot shows in place of Add.
        Dim file As String = Path.Combine(Path.GetTempPath(), "Part006Apps.xml")
        ' Saved before the clear, so the import below has the application to restore.
        XmlSerializeUtility.Save(file, apps)
        Dim root As Control = Choose(view, AppNode(view, 0))
        ' A used slot's root panel shows Clear and hides Add.
        Assert.Equal({True, False}, {[Get](Of Button)(root, "btnClrAppli_Acs").Visible, [Get](Of Button)(root, "btnAddApp_AcsD").Visible})
        ' Answer Yes confirms the clear question, the only message box.
        Using d As New Dialogs With {.Answer = DialogResult.Yes}
            [Get](Of Button)(root, "btnClrAppli_Acs").PerformClick()
            Assert.Single(d.Texts)
        End Using
        ' Read again from contr, where the panel shown after the clear is kept.
        root = [Get](Of Control)(view, "contr")
        Assert.Equal({False, True}, {[Get](Of Button)(root, "btnClrAppli_Acs").Visible, [Get](Of Button)(root, "btnAddApp_AcsD").Visible})
        Assert.True(apps(0).IsBlank)
        ' A blank slot shows only its number, "01 ", and has no function nodes.
        Assert.Equal("01 ", AppNode(view, 0).Text)
        Assert.Equal(0, AppNode(view, 0).Nodes.Count)

        ' Import reads the file back into the window.
        [Call](view, "importApplicationList", XmlSerializeUtility.Load(file, GetType(ApplicationList)))
        ' The imported list fills slot 1 again, and the window's own list holds the name.
        Assert.StartsWith("01 First", AppNode(view, 0).Text)
        Assert.Equal("First", apps(0).Name)

        ' Down and Up move the selected application one slot down and back up, indexes following.
        Choose(view, AppNode(view, 0))
        [Call](view, "mnuDown_Click", view, EventArgs.Empty)
        Assert.Equal("First", apps(1).Name)
        ' Index and NowIndex both follow the move to the zero-based slot 1, shown as 02.
        Assert.Equal({1, 1}, {apps(1).Index, apps(1).NowIndex})
        Assert.True(apps(0).IsBlank)
        Assert.StartsWith("02 First", AppNode(view, 1).Text)
        ' The selection moves with the application.
        Assert.Same(AppNode(view, 1), Tree(view).SelectedNode)
        [Call](view, "mnuUp_Click", view, EventArgs.Empty)
        Assert.Equal("First", apps(0).Name)
        ' Up brings the application back, and the list keeps five slots.
        Assert.Equal(5, apps.Count)

        ' Every shipped template meets Define.xml's rules with its items left as they come.
        For t As Integer = 0 To 3
            ' Templates 0 to 3 go into slots 2 to 5, leaving slot 1 to First.
            Choose(view, AppNode(view, t + 1))
            AddApplication(view, Nothing, Nothing, t)
            ' Each function node is followed by its children, so the loop below opens every panel
            ' of the application.
            Dim nodes As List(Of TreeNode) = AppNode(view, t + 1).Nodes.Cast(Of TreeNode)().SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)().Prepend(n)).ToList()
            Using d As New Dialogs
                For Each node As TreeNode In nodes
                    ' Choosing each node in turn commits and checks the panel left behind.
                    Choose(view, node)
                Next
                ' Choosing the root last checks the final panel.
                Choose(view, AppNode(view, t + 1))
                Assert.Empty(d.Texts)
            End Using
            ' No node carries the trailing " !" that marks a failed check.
            Assert.DoesNotContain(nodes, Function(n) n.Text.EndsWith(" !"))
        Next
        view.Close()
    End Sub

    <Fact>
    Public Sub WizardDoesNotGoOnWithAnEmptyApplicationName()
        ' The wizard runs alone here, with no server entries and an empty index pack.
        Dim wizard As New ApplicationWizardBase
        wizard.ResourceManager = resMan
        wizard.ServerList = New FtpServerSettingList
        wizard.TargetIndexPack = New ApplicationIndexPack
        wizard.Show()
        ' The first Next keeps the first stage's default choice and moves on to the name stage.
        NextStep(wizard)
        Assert.IsType(Of ApplicationInfoPanel)(Stage(wizard))
        Using d As New Dialogs
            [Get](Of TextBox)(Stage(wizard), "txtAppName_No").Text = ""
            ' Next with an empty name shows the RequiredInput message, and the wizard stays on the
            ' name stage.
            NextStep(wizard)
            Assert.Equal({resMan.GetString("DRADEVIO.SetupTool.Message.Error.RequiredInput")}, d.Texts)
        End Using
        Assert.IsType(Of ApplicationInfoPanel)(Stage(wizard))
        wizard.Close()
    End Sub

End Class
