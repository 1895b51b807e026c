Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool
Imports DRADEVIO.SetupTool.RightFax
Imports DRADEVIO.SetupTool.View.Server
Imports Xunit

''' <summary>
''' What the 006 window tests share: a per-test data folder (XDG_DATA_HOME, so SystemDataDirectory lies
''' in it), a local FTP server (pyftpdlib), the program's resources and Define.xml rules, reflection on
''' the forms' controls and a driver that answers modal windows and message boxes from a timer.
''' </summary>
Public MustInherit Class Part006UiTestBase
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder under the temp directory, and the GUID without
    ''' hyphens keeps repeated runs apart. Dispose deletes the folder recursively, together with
    ''' everything that the FTP servers and the forms wrote into it.
    ''' </summary>
    Protected ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "p006_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Resources are read for en-US, so Message and every text assertion compare against the
    ''' English strings.
    ''' </summary>
    Protected ReadOnly ResMan As New ResourceManagerWrapper(GetType(SetupToolShared).Assembly, "DRADEVIO.SetupTool", "en-US")
    ''' <summary>
    ''' Owner stays shown for the whole test so that views opened with Show(Owner) have a parent
    ''' window. Dispose releases it.
    ''' </summary>
    Protected ReadOnly Owner As New Form
    ''' <summary>
    ''' The previous XDG_DATA_HOME is kept, even when it is Nothing, so that Dispose can put it
    ''' back.
    ''' </summary>
    Private ReadOnly oldXdg As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
    ''' <summary>
    ''' Every pyftpdlib process that StartFtp launches is kept here so that Dispose can kill it.
    ''' </summary>
    Private ReadOnly ftp As New List(Of Process)

    ''' <summary>Texts of the message boxes shown, in order.</summary>
    Protected ReadOnly Messages As New List(Of String)
    ''' <summary>Answers to the next message boxes (OK when empty).</summary>
    Protected ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>Steps run on the modal windows; each returns True when done.</summary>
    Protected ReadOnly Steps As New Queue(Of Func(Of Boolean))
    ''' <summary>
    ''' The driver is a Windows Forms timer, so Tick runs on the UI thread inside whatever message
    ''' loop is pumping. That includes the loop of a modal window that a Click is blocked on, which
    ''' is how queued answers and steps reach such windows.
    ''' </summary>
    Private WithEvents driver As New Timer With {.Interval = 50}

    ''' <summary>
    ''' The order matters: XDG_DATA_HOME is redirected before the SystemData folder is created and
    ''' before any form runs, so the program only sees this test's folder.
    ''' </summary>
    Protected Sub New()
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Root, "home"))
        Directory.CreateDirectory(SystemData())
        UseProgramResources(ResMan)
        Owner.Show()
        driver.Start()
    End Sub

    ''' <summary>
    ''' Dispose undoes the constructor. It stops the answering timer and closes Owner, then kills
    ''' the FTP servers that serve folders inside Root, restores the environment and only then
    ''' deletes Root.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        driver.Stop()
        Owner.Dispose()
        For Each server As Process In ftp
            server.Kill()
        Next
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", oldXdg)
        Directory.Delete(Root, True)
    End Sub

    ''' <summary>The program's SystemData folder under this test's data folder.</summary>
    Protected Function SystemData() As String
        ' The program's data folder as it lies under the redirected XDG_DATA_HOME. The constructor
        ' creates it, and the tests read ServerList.xml from it.
        Return Path.Combine(Root, "home", "DRADEVIO", "RfSetupTool", "SystemData")
    End Function

    ''' <summary>Starts pyftpdlib (user "user", password "pass") on a free port over dir; returns the server entry.</summary>
    Protected Function StartFtp(ByVal dir As String, ByVal name As String) As FtpServerSetting
        ' Binding to port 0 lets the OS choose a free port. The listener is stopped at once so
        ' that pyftpdlib can bind that same port.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        ' The pyftpdlib options are: -i for the bind address, -p for the port, -u and -P for the
        ' single account, -w for write permission (the wizard deletes folders) and -d for the
        ' served folder. Standard error is read asynchronously so that the server's log output
        ' keeps draining.
        Dim server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", String.Format("-m pyftpdlib -i 127.0.0.1 -p {0} -u user -P pass -w -d ""{1}""", port, dir)) With {.UseShellExecute = False, .RedirectStandardError = True})
        server.BeginErrorReadLine()
        ftp.Add(server)
        ' The server is started asynchronously, so the loop polls with a TCP connect up to 100
        ' times at 100 ms, about 10 seconds in all. Each refused attempt throws SocketException
        ' and waits. After the last attempt the setting is returned either way.
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        ' The entry matches the server just started: loopback address, the chosen port, "/" as the
        ' data path, the same account and passive mode.
        Return New FtpServerSetting With {.ServerName = name, .Address = "127.0.0.1", .Port = port, .DataTxAddress = "/", .LoginId = "user", .LoginPassword = "pass", .IsPassiveMode = True}
    End Function

    ''' <summary>
    ''' Writes a private instance field by name, for values that the forms would otherwise get from
    ''' a file dialog. GetField with these flags does not find a private field declared on a base
    ''' type, and then SetValue is called on Nothing.
    ''' </summary>
    Protected Shared Sub SetField(ByVal obj As Object, ByVal name As String, ByVal value As Object)
        obj.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(obj, value)
    End Sub

    ''' <summary>
    ''' DoEvents first handles pending messages, such as earlier selection changes, before the
    ''' click. PerformClick runs the handler synchronously, so a modal window it opens blocks here
    ''' until a driver step or answer closes it.
    ''' </summary>
    Protected Shared Sub Click(ByVal form As Control, ByVal button As String)
        Application.DoEvents()
        CType(Member(form, button), Button).PerformClick()
    End Sub

    Protected Shared Sub SetText(ByVal form As Control, ByVal box As String, ByVal text As String)
        CType(Member(form, box), Control).Text = text
    End Sub

    Protected Shared Function Text(ByVal form As Control, ByVal control As String) As String
        Return CType(Member(form, control), Control).Text
    End Function

    ''' <summary>The open window of that type, or Nothing.</summary>
    Protected Shared Function OpenForm(Of T As Form)() As T
        ' The open forms are copied to an array because forms open and close while this code runs.
        ' The first form of type T, or of a type derived from it, is returned.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If TypeOf f Is T Then Return DirectCast(f, T)
        Next
        Return Nothing
    End Function

    ''' <summary>The message text of a resource id, as BaseForm shows it.</summary>
    Protected Function Message(ByVal id As String) As String
        ' The id is appended to the message key prefix. For example, "Question.Delete" becomes
        ' "DRADEVIO.SetupTool.Message.Question.Delete".
        Return ResMan.GetString("DRADEVIO.SetupTool.Message." & id)
    End Function

    ''' <summary>
    ''' A tick does one thing only. It either answers the first message box it finds and returns, or
    ''' it runs the step at the front of the queue.
    ''' </summary>
    Private Sub driver_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles driver.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            ' Message boxes are recognised by type name, and their text is read from the private
            ' field msgbox_text. Setting DialogResult closes the modal box and hands that result
            ' to the code that showed it.
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
                Return
            End If
        Next
        ' The step is removed only when it returns True. A step that finds its window not yet open
        ' stays queued and runs again on the next tick.
        If Steps.Count > 0 AndAlso Steps.Peek()() Then Steps.Dequeue()
    End Sub
End Class

''' <summary>
''' The RightFax server list (ServerListView, ServerSettingView) through the forms' own code,
''' and RightFaxClient against a local FTP server.
''' </summary>
<Collection("SimulatedDevices")>
Public Class Part006ServerTests
    Inherits Part006UiTestBase

    ''' <summary>
    ''' Logs in, lists the NIF folder, downloads one file and disconnects. A wrong password then
    ''' makes Login return False, while port 1 makes it throw SeverConnectException, so the two
    ''' failures can be told apart.
    ''' </summary>
    <Fact>
    Public Sub RightFaxClientListsAndDownloadsOverFtpAndTellsRefusedFromUnreachable()
        Dim dir As String = Path.Combine(Root, "ftp")
        Directory.CreateDirectory(Path.Combine(dir, "NIF", "127.0.0.5"))
        File.WriteAllText(Path.Combine(dir, "NIF", "127.0.0.5", "a.nif"), "<Nif>A</Nif>")
        Dim server As FtpServerSetting = StartFtp(dir, "RF")

        Dim client As New RightFaxClient(server)
        Assert.True(client.Login())
        Assert.True(client.IsConnected)
        client.ChangeDirectory("NIF")
        client.SetBinaryMode(True)
        ' The list ends with the empty rest after the last line break, as its callers expect.
        Assert.Equal({"127.0.0.5", ""}, client.GetFileList(""))
        client.ChangeDirectory("127.0.0.5")
        Dim local As String = Path.Combine(Root, "a.nif")
        client.DownloadFile("a.nif", local)
        Assert.Equal("<Nif>A</Nif>", File.ReadAllText(local))
        client.CloseConnection()
        Assert.False(client.IsConnected)

        ' The same setting object is changed in place, and a new client is built from it for each
        ' failing case.
        server.LoginPassword = "wrong"
        Assert.False(New RightFaxClient(server).Login())
        server.Port = 1
        Assert.Throws(Of SeverConnectException)(Function() New RightFaxClient(server).Login())
    End Sub

    ''' <summary>Fills the open ServerSettingView (Nothing keeps a box) and presses OK.</summary>
    Private Function FillServer(ByVal name As String, ByVal password As String) As Func(Of Boolean)
        ' The returned function is used as a driver step. It returns False until ServerSettingView
        ' is open, so it can be queued before the click that opens the dialog. The port box is
        ' never touched, so it keeps its default.
        Return Function()
                   Dim ssv As ServerSettingView = OpenForm(Of ServerSettingView)()
                   If ssv Is Nothing Then Return False
                   If name IsNot Nothing Then SetText(ssv, "txtServerName_No", name)
                   If password IsNot Nothing Then
                       SetText(ssv, "txtIpAddress_No", "127.0.0.1")
                       SetText(ssv, "txtFtpFilePath_No", "/")
                       SetText(ssv, "txtFtpUserId_No", "user")
                       SetText(ssv, "txtFtpPassword_No", password)
                   End If
                   Click(ssv, "btnOk_Acs")
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub AddEditDeleteSaveTheListWithEncryptedPasswordsThatTheNextLoadDecodes()
        Dim list As New FtpServerSettingList
        Dim view As New ServerListView With {.ResourceManager = ResMan, .ServerList = list}
        view.Show(Owner)
        Dim rows As ListView = CType(Member(view, "lvwServerList_No"), ListView)

        ' Each step is queued before its Click, because Click blocks until the dialog opened by
        ' Add is closed again.
        Steps.Enqueue(FillServer("RF1", "secret1"))
        Click(view, "btnAdd_AcsD")
        Steps.Enqueue(FillServer("RF2", "secret2"))
        Click(view, "btnAdd_AcsD")
        Assert.Equal(2, list.Count)
        ' No step sets the port, so the 21 here is the view's default, carried into the entry.
        Assert.Equal(21L, list(1).Port)
        Assert.Equal("secret2", list(1).LoginPassword)

        ' Edit the selected (last added) server.
        Steps.Enqueue(FillServer("RF2b", Nothing))
        ' Passing Nothing as the password leaves the address and account boxes as they are, so
        ' only the name changes. The row keeps its number 2.
        Click(view, "btnEdit_AcsD")
        Assert.Equal({"2", "RF2b"}, {rows.Items(1).Text, rows.Items(1).SubItems(1).Text})

        ' Delete the first: No keeps it, Yes removes it.
        rows.Items(1).Selected = False
        ' Row 1 is deselected first so that row 0 is the only delete target.
        rows.Items(0).Selected = True
        ' The first confirmation is answered No and the second Yes. Both show the same question,
        ' and Messages records both in order.
        Answers.Enqueue(DialogResult.No)
        Click(view, "btnDelete_Acs")
        Assert.Equal(2, list.Count)
        Answers.Enqueue(DialogResult.Yes)
        Click(view, "btnDelete_Acs")
        Assert.Equal({Message("Question.Delete"), Message("Question.Delete")}, Messages)
        Assert.Equal(1, rows.Items.Count)
        view.Dispose()

        ' On disk the password is encrypted; the next start (MainForm's load) decodes it.
        Dim saved As String = File.ReadAllText(Path.Combine(SystemData(), "ServerList.xml"))
        Assert.Contains("RF2b", saved)
        Assert.DoesNotContain("secret2", saved)
        ' The list is loaded back through the same XML serializer. Then the view's private
        ' decodingServerPassword turns the stored text of each entry back into the plain password.
        Dim loaded As FtpServerSettingList = CType(XmlSerializeUtility.Load(Path.Combine(SystemData(), "ServerList.xml"), GetType(FtpServerSettingList)), FtpServerSettingList)
        [Call](New ServerListView, "decodingServerPassword", loaded)
        Assert.Equal("secret2", loaded(0).LoginPassword)
    End Sub

    ''' <summary>
    ''' In each case every box first gets a valid value and then one box is broken. OK must show
    ''' exactly that box's message and leave the dialog open.
    ''' </summary>
    <Fact>
    Public Sub EachBoxIsCheckedAgainstItsDefineRuleAndAnonymousNeedsNoAccount()
        Dim view As New ServerSettingView With {.ResourceManager = ResMan, .ServerList = New FtpServerSettingList}
        view.Show(Owner)
        ' The labels show the rule: required mark, and the port range.
        Assert.EndsWith("*:", Text(view, "lblIpAddress_Acs"))
        Assert.Equal("(1 - 65535)", Text(view, "lblLimitNumber"))
        Assert.Equal("21", Text(view, "txtFtpPortNumber_No"))

        ' Each row gives a box, a bad text and the expected message id. "127.000.000.0001" has 16
        ' characters and "2l" contains a letter l. 0 and 65536 lie just outside 1 - 65535.
        Dim cases = {({"txtIpAddress_No", "", "Error.RequiredInput"}),
                     ({"txtIpAddress_No", "127.000.000.0001", "Warning.StringLengthOver"}),
                     ({"txtFtpFilePath_No", "/ファクス", "Warning.ForbidChar"}),
                     ({"txtFtpUserId_No", "", "Error.RequiredInput"}),
                     ({"txtFtpPassword_No", New String("p"c, 32), "Warning.StringLengthOver"}),
                     ({"txtFtpPortNumber_No", "2l", "Warning.ForbidChar"}),
                     ({"txtFtpPortNumber_No", "65536", "Warning.NumberRangeOver"}),
                     ({"txtFtpPortNumber_No", "0", "Warning.NumberRangeOver"})}
        For Each c As String() In cases
            For Each good As String() In {({"txtIpAddress_No", "127.0.0.1"}), ({"txtFtpFilePath_No", "/"}), ({"txtFtpUserId_No", "user"}), ({"txtFtpPassword_No", "pass"}), ({"txtFtpPortNumber_No", "21"})}
                SetText(view, good(0), good(1))
            Next
            SetText(view, c(0), c(1))
            ' Clearing Messages means the assertion sees only what this OK showed.
            Messages.Clear()
            Click(view, "btnOk_Acs")
            Assert.Equal({Message(c(2))}, Messages)
            ' A DialogResult of None means OK did not close the dialog.
            Assert.Equal(DialogResult.None, view.DialogResult)
        Next

        ' Anonymous access turns the account boxes off and needs no account.
        SetText(view, "txtFtpPortNumber_No", "21")
        ' The user box is left empty on purpose. With anonymous access on, it must no longer cause
        ' RequiredInput.
        SetText(view, "txtFtpUserId_No", "")
        CType(Member(view, "chkAnonymous_Acs"), CheckBox).Checked = True
        Assert.False(CType(Member(view, "txtFtpUserId_No"), Control).Enabled)
        Messages.Clear()
        Click(view, "btnOk_Acs")
        Assert.Empty(Messages)
        Assert.Equal(DialogResult.OK, view.DialogResult)
        Assert.True(view.TargetServer.AnonymouseAccess)
        view.Dispose()
    End Sub

End Class
