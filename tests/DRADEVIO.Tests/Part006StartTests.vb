Imports System.IO
Imports System.Reflection
Imports DRADEVIO.Framework.Security
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool
Imports DRADEVIO.SetupTool.Device
Imports DRADEVIO.SetupTool.View
Imports Xunit

''' <summary>
''' 006 start: SetupToolApplication.Execute up to the main window, the missing Define.xml
''' branch and the string table. The per-user SystemData folder is the test's own (XDG_DATA_HOME);
''' Execute copies from the SystemData folder beside the running program, which for the tests is
''' the test host's folder, so the test puts its own there for the time of the test.
''' </summary>
<Collection("SimulatedDevices")>
Public Class Part006StartTests
    Implements IDisposable

    ''' <summary>
    ''' These en-US resources serve both as the program's ResourceLoader and as the source of
    ''' expected texts.
    ''' </summary>
    Private ReadOnly resMan As New ResourceManagerWrapper(GetType(MainForm).Assembly, "DRADEVIO.SetupTool", "en-US")
    Private ReadOnly oldData As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
    Private ReadOnly data As String = Path.Combine(Path.GetTempPath(), "Part006Start_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly shipped As String = Path.Combine(Application.StartupPath, "SystemData")
    ''' <summary>
    ''' This records whether the shipped folder existed before the test. Dispose then deletes only a
    ''' folder that the test created.
    ''' </summary>
    Private ReadOnly ownsShipped As Boolean = Not Directory.Exists(shipped)

    ''' <summary>
    ''' The constructor points XDG_DATA_HOME at a folder not yet created, picks the simulated
    ''' devices, installs the resources and clears FormFeatures. That way the layout check in the
    ''' first test sees only what this run stored.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", data)
        UseSimulatedDevices("Part006DeviceDevices.xml")
        SetupToolShared.ResourceLoader = resMan
        SetupToolShared.FormFeatures = Nothing
        Directory.CreateDirectory(shipped)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", oldData)
        If ownsShipped Then Directory.Delete(shipped, True)
        ' The data folder exists only if a test wrote under it, hence the existence check.
        If Directory.Exists(data) Then Directory.Delete(data, True)
    End Sub

    ''' <summary>Answers message boxes (keeping their texts) and hands every other open form to OnForm.
    ''' After a minute it closes every open form and notes it in Texts, so the test cannot hang.</summary>
    Private Class Dialogs
        Implements IDisposable
        Public ReadOnly Texts As New List(Of String)
        Public OnForm As Action(Of Form)
        Private ReadOnly started As Date = Date.Now
        ''' <summary>
        ''' A Forms timer, so ticks run on the UI thread inside the program's own message loop while
        ''' Execute is running.
        ''' </summary>
        Private WithEvents timer As New Timer With {.Interval = 100}

        Public Sub New()
            timer.Start()
        End Sub

        Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
            ' The open forms are copied into a list because answering or closing a form changes
            ' Application.OpenForms.
            For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                ' After 60 seconds every open form is closed, message boxes included, and its type
                ' name is recorded. Execute can then return, and Assert.Empty(d.Texts) fails with
                ' those names.
                If Date.Now - started > TimeSpan.FromSeconds(60) Then
                    Texts.Add("Not answered: " & f.GetType().Name)
                    f.Close()
                ElseIf f.GetType().Name.Contains("MessageBox") Then
                    Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                    ' When the box type has no msgbox_text field, its caption is recorded instead.
                    Texts.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                    f.DialogResult = DialogResult.OK
                ElseIf OnForm IsNot Nothing Then
                    OnForm(f)
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            timer.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Seeds the per-user folder with one device whose passwords are encoded by
    ''' CryptoRijndael.Encode with its MAC address. It then starts the program, reads the device
    ''' list, opens About and closes the main window.
    ''' </summary>
    <Fact>
    Public Sub StartOpensTheMainWindowWithTheRegisteredDevicesAndKeepsItsLayout()
        ' The program's Define.xml is put beside the test host for Execute to copy. The assertion
        ' on local/Define.xml checks that copy.
        File.Copy(Path.Combine(ProgramSource(), "SystemData", "Define.xml"), Path.Combine(shipped, "Define.xml"), True)
        Dim local As String = Path.Combine(data, "DRADEVIO", "RfSetupTool", "SystemData")
        Directory.CreateDirectory(local)
        Dim devId As New DeviceId With {.IpAddress = "127.0.0.71", .ProductName = "Test MFP 71", .RegistName = "Front desk", .SysName = "MFP-71", .MacAddress = "00:20:6B:00:00:71"}
        devId.DeviceOperator.Password = CryptoRijndael.Encode(devId.MacAddress, "7171")
        devId.OpenApiSetting.Password = CryptoRijndael.Encode(devId.MacAddress, "")
        Dim list As New DeviceIdList
        list.Add(devId)
        XmlSerializeUtility.Save(Path.Combine(local, "DeviceList.xml"), list)

        Dim rows As New List(Of String)
        Dim about As String = Nothing
        Dim asked As Boolean = False
        Dim ticks As Integer = 0
        Using d As New Dialogs
            d.OnForm = Sub(f)
                           If TypeOf f Is VersionInformationView Then
                               about = [Get](Of Label)(f, "lblProductVersion").Text
                               f.Close()
                               Return
                           End If
                           If Not TypeOf f Is MainForm Then Return
                           ticks += 1
                           For Each child As Form In f.MdiChildren
                               ' The check on rows.Count = 0 means the rows are read from the
                               ' first tick that finds DeviceSelectView and never appended twice.
                               If TypeOf child Is DeviceSelectView AndAlso rows.Count = 0 Then
                                   For Each item As ListViewItem In [Get](Of ListView)(child, "lvwDeviceList_No").Items
                                       rows.Add(String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text)))
                                   Next
                               End If
                           Next
                           If rows.Count > 0 AndAlso Not asked Then
                               ' Help > About, after this tick (the dialog is read and closed by a later one).
                               asked = True
                               f.BeginInvoke(New MethodInvoker(AddressOf [Get](Of MenuItem)(f, "mnuAbout").PerformClick))
                           End If
                           ' Closing MainForm ends Execute. The 50-tick limit, about 5 seconds at
                           ' 100 ms, closes it even if the rows or About never show up.
                           If about IsNot Nothing OrElse ticks > 50 Then f.Close()
                       End Sub
            Dim app As SetupToolApplication = SetupToolApplication.CreateInstance("Part006StartTests")
            Try
                app.Execute(resMan)
            Finally
                ' Dispose sits in Finally so the instance is released even when Execute throws.
                app.Dispose()
            End Try
            Assert.Empty(d.Texts)
        End Using

        ' Each row is the list's sub-items joined with "|": IP, product, registered name and
        ' system name.
        Assert.Equal({"127.0.0.71|Test MFP 71|Front desk|MFP-71"}, rows)
        Assert.EndsWith(" 1.1.1.403", about)
        Assert.True(File.Exists(Path.Combine(local, "Define.xml")))
        Assert.NotNull(SetupToolShared.DefineList)
        ' Closing the main window stored its layout for ViewInfo.xml.
        Assert.NotNull(SetupToolShared.FormFeatures.GetItemByKey("MainForm"))
    End Sub

    <Fact>
    Public Sub WithoutDefineXmlTheStartShowsDefineFileNotFoundAndEnds()
        ' File.Delete does not throw for a missing file, so this holds whether or not another test
        ' copied Define.xml.
        File.Delete(Path.Combine(shipped, "Define.xml"))
        Dim opened As Boolean = False
        Using d As New Dialogs
            d.OnForm = Sub(f)
                           ' Every non-message form is closed at once. The flag only records
                           ' whether MainForm ever appeared.
                           opened = opened OrElse TypeOf f Is MainForm
                           f.Close()
                       End Sub
            Dim app As SetupToolApplication = SetupToolApplication.CreateInstance("Part006StartTests")
            Try
                app.Execute(resMan)
            Finally
                app.Dispose()
            End Try
            Assert.Equal({resMan.GetString("DRADEVIO.SetupTool.Message.Error.DefineFileNotFound")}, d.Texts)
        End Using
        Assert.False(opened)
    End Sub

    <Fact>
    Public Sub ControlTextsComeFromMyResources()
        Dim key As String = "DRADEVIO.SetupTool.View.DeviceSelectView.lblDeviceList_Acs"
        ' This check comes first so that the equality below cannot pass on two empty texts.
        Assert.False(String.IsNullOrEmpty(resMan.GetString(key)))
        Using view As New DeviceSelectView
            view.ResourceManager = resMan
            view.TargetDeviceList = New DeviceIdList
            view.Show()
            Assert.Equal(resMan.GetString(key), [Get](Of Label)(view, "lblDeviceList_Acs").Text)
            view.Close()
        End Using
    End Sub

End Class
