' A Windows Forms test form whose buttons each build or round-trip one piece of setup-tool data
' through XmlSerializeUtility. Button1 assembles a panel application description in memory and
' keeps it in the app field. Button2 later hands that same field to a device's application editor,
' so Button1 has to run first in the same session for Button2 to have anything to save. Button3
' and Button4 share the sifData field: one fills it from a chosen XML file and the other writes it
' back out. The other buttons write fixed validation rules, string lists, a template wrapper and a
' version string to XML files under a fixed SystemData folder.
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.Framework.Devices
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Devices.Mosel.PanelShared
Imports DRADEVIO.Framework.Devices.Mosel.PanelLinkApplications
Imports DRADEVIO.Framework.Devices.Scan
Imports DRADEVIO.Framework.Infrastructure
Imports DRADEVIO.RightFaxLibrary.Sif
Imports DRADEVIO.SetupTool.RightFax
Imports DRADEVIO.SetupTool.Validation
Imports DRADEVIO.SetupTool.View
Imports ApplicationInformation = DRADEVIO.Framework.Devices.Mosel.PanelApplications.ApplicationInformation


''' <summary>
''' Each handler is independent apart from the two fields, which carry data from one button click to
''' a later one.
''' </summary>
Public Class Form1

#Region "Member"
    ''' <summary>
    ''' Written by Button1 and read by Button2; it holds Nothing until Button1 has run once.
    ''' </summary>
    Private app As ApplicationInformation
    ''' <summary>
    ''' Filled only by a successful load in Button3 and read by Button4; a failed or cancelled load
    ''' leaves the previous value in place.
    ''' </summary>
    Private sifData As DRADEVIO.RightFaxLibrary.Sif.SIFType
#End Region

    ''' <summary>
    ''' Builds one application with a single child input screen, an FTP server setting, fax and scan
    ''' settings, a root screen and login information, then links them all through the properties of
    ''' app. The ApplicationList is local and is discarded when the method ends, so app is the only
    ''' result that outlives the click; the "ok" box appears without any check on what was built.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim list As ApplicationList = New ApplicationList
        app = New ApplicationInformation

        Dim panel As New SetupChildScreen
        ' Describes the value of the input item: free mixed characters from 1 to 21 long, typed on
        ' the hard keyboard, with an empty default. The 21-character cap equals the limit Button5
        ' writes for the StringTypeEditor ID value.
        Dim strItem As New StringTypeItem
        With strItem
            .DefaultValue = ""
            .MaxLength = 21
            .MinLength = 1
            .DisplayType = DisplayFormatTypes.MixCharacterOnly
            .InvalidValue = ""
            .ItemType = ItemValueTypes.Item
            .KeyboardType = Framework.Devices.Panel.PanelKeyboardTypes.KeyboardHard
            .Message = ""
            .OutputFormat = OutputFormatTypes.NoCodeOutputString
            .OutputType = StringOutputTypes.Normal
        End With

        ' The single entry on the child screen, labelled UserID and tagged ID, with its value
        ' taken from the device side, as OperationType FromDevice states; strItem supplies its
        ' format rules.
        Dim item As New SetupItem
        With item
            .Text = "UserID"
            .TagName = "ID"
            .Tag = True
            .Value = strItem
            .OperationType = SetupItemOperationType.FromDevice
        End With
        panel.Items.Add(item)

        ' This object is attached to app as FaxSetting further down.
        Dim faxInfo As New FaxSetupInformation
        With faxInfo
            Dim gaSetting As New GroundAdjustSetting
            gaSetting.IsManualSetting = False
            gaSetting.AdjustValue = 0

            Dim shapeSetting As New SharpnessSetting
            shapeSetting.UseSharpness = False
            shapeSetting.SharpnessValue = 0
        End With

        ' Colour at 200 dpi; it is attached as ScanSetting, but UseScanSetting is set to False on
        ' app.
        Dim scanInfo As New ScanSetupInformation
        With scanInfo
            .ColorMode = ScanSetting.ColorModeTypes.Color
            .Resolution = ScanSetting.ScanSetupResolutionTypes.Resolution200dpi
        End With

        app = New ApplicationInformation
        Dim ftp As New FtpServerSetting
        Dim root As New SetupRootScreen

        ' The screen index is 2, the same value given to app.Index, so the child screen and the
        ' application carry the same number.
        With panel
            .Index = 2
            .Name = ""
            .Title = ""
        End With

        ' The root screen gets an empty ChildScreenList; the child screen built above does not go
        ' into this list and reaches app only through PanelFirstScreen.
        With root
            .BackButtonName = ""
            .ButtonCount = 1
            .Title = ""
            Dim screens As New ChildScreenList
            .ChildScreens = screens
        End With

        ' Passive-mode FTP on the standard port 21 with no login, no proxy and no anonymous
        ' access; the address and server name stay empty.
        With ftp
            .Address = ""
            .AnonymouseAccess = False
            .CertificationMethod = FtpCertificationTypes.Normal
            .CertificationType = Framework.Devices.FromDeviceLoginTypes.NoLogin
            .DataTxAddress = ""
            .IsPassiveMode = True
            .LoginId = ""
            .LoginPassword = ""
            .Port = 21
            .ServerName = ""
            .UseProxy = False
        End With

        ' LoginType is Login, yet the id, password and target address are empty and the port is 0.
        Dim al As ApplicationLoginInformation
        al = New ApplicationLoginInformation
        With al
            .LoginId = ""
            .LoginType = Framework.Devices.FromDeviceLoginTypes.Login
            .Password = ""
            .Port = 0
            .TargetAddress = ""
            .UsePasswordOnly = False
        End With

        ' Every object built above meets here; leaving out an assignment leaves that part of app
        ' unset when Button2 saves it.
        With app
            .Index = 2
            .Name = "Scure Docs"
            .PanelFirstScreen = panel
            .FaxSetting = faxInfo
            .ServerSetting = ftp
            .IsBlank = False
            .ApplicationId = ""
            .CommunicationType = Framework.Devices.PanelApplicationShared.ApplicationCommunicationTypes.Job
            .DataControlFileType = Framework.Devices.PanelApplicationShared.ApplicationControlFileTypes.DataControl
            .DataTerminateType = Framework.Devices.PanelApplicationShared.ImageFileTransferTerminateTypes.PageSpan
            .DataTransferType = Framework.Devices.PanelApplicationShared.ApplicationLargeDataTransferTypes.ActivationLarge
            .FunctionGroup = Framework.Devices.PanelApplicationShared.PanelFunctionGroup.Common
            .IsApplicationDynamic = False
            .UseScanSetting = False
            .ScanSetting = scanInfo
            .PanelRootScreen = root
            .ApplicationAccess = al
        End With

        ' Only the list refers to app here; the form field keeps it for Button2.
        list.Add(app)
        System.Windows.Forms.MessageBox.Show("ok")
    End Sub

    ''' <summary>
    ''' Connects to a device at the loopback address, asks it for an application editor as an
    ''' administrator and saves the app built by Button1. There is no Try block, so any failure in
    ''' the factory, the device lookup or the save propagates out of the handler.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim id As New DeviceIdentity
        ' The factory is created with Nothing as its only argument.
        Dim factory As New Framework.Devices.Mosel.DeviceFactory(Nothing)
        Dim ope As New [Operator]
        Dim condition As New AutoSaveCondition
        With id
            ' The loopback address means the device is looked up on the same machine.
            .IpAddress = "127.0.0.1"
        End With

        ' GetDevice resolves the identity to a DeviceBaseInformation, which supplies the editor
        ' below.
        Dim bi As DeviceBaseInformation = factory.GetDevice(id)

        With ope
            .UserType = LoginUserType.Administrator
        End With


        ' The editor is requested for the operator object, whose only setting is the Administrator
        ' user type.
        Dim editor As Framework.Devices.PanelCustomize.ApplicationEditorBase = bi.GetApplicationEditor(ope)
        ' Saves app with a freshly created AutoSaveCondition that has no properties set here.
        editor.Save(app, condition)

    End Sub

    ''' <summary>
    ''' Loads an XML file chosen by the user into sifData as a SIFType and shows a success box. Any
    ''' exception is shown in full in an error box rather than rethrown.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ofd As New System.Windows.Forms.OpenFileDialog
        With ofd
            .Filter = "(*.xml)|*.xml"
            .AddExtension = True
        End With

        Try
            ' Cancelling the dialog skips the load and leaves sifData as it was.
            If ofd.ShowDialog() = DialogResult.OK Then
                Dim path As String = ofd.FileName
                ' If Load throws, the assignment never happens, so sifData keeps its previous
                ' value and the success box is not shown.
                sifData = XmlSerializeUtility.Load(path, GetType(SIFType))
                System.Windows.Forms.MessageBox.Show("読込み成功", "Sif Test")
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.ToString(), "Sif Test", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The Finally block disposes the dialog on every path: success, cancel or exception.
            ofd.Dispose()
            ofd = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current sifData to an XML file chosen by the user, with the same error reporting
    ''' as Button3.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim sfd As New System.Windows.Forms.SaveFileDialog
        With sfd
            .Filter = "(*.xml)|*.xml"
            ' The dialog opens with ".xml" as the file name; with AddExtension set, a name typed
            ' without an extension gets .xml appended, and OverwritePrompt asks before an existing
            ' file is replaced.
            .FileName = ".xml"
            .OverwritePrompt = True
            .AddExtension = True
        End With

        Try
            If sfd.ShowDialog() = DialogResult.OK Then
                Dim path As String = sfd.FileName
                ' Whatever sifData holds at this moment is what gets written, so it reflects the
                ' last successful load in Button3.
                XmlSerializeUtility.Save(path, sifData)
                System.Windows.Forms.MessageBox.Show("書込み成功", "Sif Test")
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.ToString(), "Sif Test", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The dialog is disposed whether the save succeeded, failed or was cancelled.
            sfd.Dispose()
            sfd = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Builds a ValidationCollection of input rules and serializes it to Define.xml. Each ItemId is
    ''' the namespace-qualified form and control name that the rule applies to. In every
    ''' StringTypeValidation here, MaxByteLength equals MaxLength. Message fields and the title are
    ''' optional, while button and item names are required.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim vc As New ValidationCollection
        Dim textRule As StringTypeValidation
        Dim num As NumberTypeValidation

        ' name
        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            ' The application name is required and capped at 16; AsciiOnlyString False admits
            ' non-ASCII text.
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.ApplicactionRootPanel.txtAppliName_No"
            .MaxByteLength = 16
            .MaxLength = 16
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = False
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.ExtensionSettingPanel.txtTitle_No"
            .MaxByteLength = 16
            .MaxLength = 16
        End With
        vc.Add(textRule)

        ' server
        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = True
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.ServerSettingPanel.txtIpAddress_No"
            .MaxByteLength = 15
            .MaxLength = 15
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = True
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.ServerSettingPanel.txtFtpFilePath_No"
            .MaxByteLength = 96
            .MaxLength = 96
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = True
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.ServerSettingPanel.txtFtpUserId_No"
            .MaxByteLength = 47
            .MaxLength = 47
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = True
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.ServerSettingPanel.txtFtpPassword_No"
            .MaxByteLength = 31
            .MaxLength = 31
        End With
        vc.Add(textRule)


        ' A port rule takes 1 to 65535, and MaxLength 5 is the digit count of 65535.
        num = New NumberTypeValidation
        With num
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.ServerSettingPanel.txtFtpPortNumber_No"
            .MaxLength = 5
            .MaxValue = 65535
            .MinValue = 1
        End With
        vc.Add(num)

        ' Date Time
        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.DateTimeTypeEditor.txtButtonName_No"
            .MaxByteLength = 16
            .MaxLength = 16
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = False
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.DateTimeTypeEditor.txtMessage_No"
            .MaxByteLength = 32
            .MaxLength = 32
        End With
        vc.Add(textRule)

        'Number
        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.NumberTypeEditor.txtItemName_No"
            .MaxByteLength = 16
            .MaxLength = 16
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = False
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.NumberTypeEditor.txtMessage_No"
            .MaxByteLength = 32
            .MaxLength = 32
        End With
        vc.Add(textRule)

        num = New NumberTypeValidation
        With num
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.NumberTypeEditor.txtValue_No"
            ' Int32.MaxValue is 2147483647, so its text length is 10; together with MinValue 0
            ' this admits any non-negative Int32 of up to ten digits.
            .MaxLength = System.Int32.MaxValue.ToString.Length
            .MaxValue = System.Int32.MaxValue
            .MinValue = 0
        End With
        vc.Add(num)

        'Select
        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.SelectTypeEditor.txtButtonName_No"
            .MaxByteLength = 16
            .MaxLength = 16
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = False
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.SelectTypeEditor.txtMessage_No"
            .MaxByteLength = 32
            .MaxLength = 32
        End With
        vc.Add(textRule)


        'String
        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.StringTypeEditor.txtButtonName_No"
            .MaxByteLength = 16
            .MaxLength = 16
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = False
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.StringTypeEditor.txtMessage_No"
            .MaxByteLength = 32
            .MaxLength = 32
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            ' The StringTypeEditor value rules share one control name and differ only in the
            ' suffix after txtValue_No, so each suffix gets its own length limit, from 11 for Pw
            ' up to 32 for Name and Sub.
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.StringTypeEditor.txtValue_No.ID"
            .MaxByteLength = 21
            .MaxLength = 21
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.StringTypeEditor.txtValue_No.Name"
            .MaxByteLength = 32
            .MaxLength = 32
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.StringTypeEditor.txtValue_No.GFN"
            .MaxByteLength = 31
            .MaxLength = 31
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.StringTypeEditor.txtValue_No.GVN"
            .MaxByteLength = 31
            .MaxLength = 31
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.StringTypeEditor.txtValue_No.PFN"
            .MaxByteLength = 31
            .MaxLength = 31
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.StringTypeEditor.txtValue_No.PVN"
            .MaxByteLength = 31
            .MaxLength = 31
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.StringTypeEditor.txtValue_No.Pw"
            .MaxByteLength = 11
            .MaxLength = 11
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.StringTypeEditor.txtValue_No.Sub"
            .MaxByteLength = 32
            .MaxLength = 32
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.StringTypeEditor.txtValue_No.BC1"
            .MaxByteLength = 15
            .MaxLength = 15
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.StringTypeEditor.txtValue_No.BC2"
            .MaxByteLength = 15
            .MaxLength = 15
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.StringTypeEditor.txtValue_No.DPW"
            .MaxByteLength = 31
            .MaxLength = 31
        End With
        vc.Add(textRule)

        'CoverSheet
        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.CoverSheetTypeEditor.txtButtonName_No"
            .MaxByteLength = 16
            .MaxLength = 16
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = False
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.CoverSheetTypeEditor.txtMessage_No"
            .MaxByteLength = 32
            .MaxLength = 32
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.CoverSheetTypeEditor.txtValue_No"
            ' The cover sheet value is required and capped at 13 characters.
            .MaxByteLength = 13
            .MaxLength = 13
        End With
        vc.Add(textRule)


        'server setting view
        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = True
            .IsNecessary = True
            ' These rules repeat the ServerSettingPanel limits (15, 96, 47, 31 and ports 1 to
            ' 65535) for a second form, Server.ServerSettingView, so each form's controls have
            ' their own entries keyed by their own ItemId.
            .ItemId = "DRADEVIO.SetupTool.View.Server.ServerSettingView.txtIpAddress_No"
            .MaxByteLength = 15
            .MaxLength = 15
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = True
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.Server.ServerSettingView.txtFtpFilePath_No"
            .MaxByteLength = 96
            .MaxLength = 96
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = True
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.Server.ServerSettingView.txtFtpUserId_No"
            .MaxByteLength = 47
            .MaxLength = 47
        End With
        vc.Add(textRule)

        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = True
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.Server.ServerSettingView.txtFtpPassword_No"
            .MaxByteLength = 31
            .MaxLength = 31
        End With
        vc.Add(textRule)


        num = New NumberTypeValidation
        With num
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.Server.ServerSettingView.txtFtpPortNumber_No"
            .MaxLength = 5
            .MaxValue = 65535
            .MinValue = 1
        End With
        vc.Add(num)

        'Print Notification Queue,port
        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = True
            .IsNecessary = True
            ' The print notification queue name is ASCII-only and capped at 32, and its port uses
            ' the same 1 to 65535 rule as the FTP ports.
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.NotifySetting.PrintNotificationPanel.txtQue_No"
            .MaxByteLength = 32
            .MaxLength = 32
        End With
        vc.Add(textRule)

        num = New NumberTypeValidation
        With num
            .IsNecessary = True
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.NotifySetting.PrintNotificationPanel.txtPort_No"
            .MaxLength = 5
            .MaxValue = 65535
            .MinValue = 1
        End With
        vc.Add(num)

        'Email Notification 
        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = True
            .IsNecessary = True
            ' The e-mail notification address is ASCII-only, required and capped at 32 characters.
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.NotifySetting.EmailNotificationPanel.txtAddress_No"
            .MaxByteLength = 32
            .MaxLength = 32
        End With
        vc.Add(textRule)

        'UsableButtonName
        textRule = New StringTypeValidation
        With textRule
            .AsciiOnlyString = False
            .IsNecessary = False
            ' The usable button name is optional and has the tightest cap in the collection, 8
            ' characters.
            .ItemId = "DRADEVIO.SetupTool.View.ApplicationSetting.DeviceInformationPanel.txtButtonName_No"
            .MaxByteLength = 8
            .MaxLength = 8
        End With
        vc.Add(textRule)


        ' The file is written to a fixed path and replaces whatever Define.xml held before; there
        ' is no Try block, so a failure propagates.
        XmlSerializeUtility.Save("C:\Documents and Settings\devuser\My Documents\DradeVio\SetupToolv101\bin\SystemData\Define.xml", vc)

    End Sub

    ''' <summary>
    ''' Serializes an ArrayList of 22 dotted OID strings to Oid.xml. The second block of 11 repeats
    ''' the first block with one earlier arc changed from 1 to 2.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim ls As New ArrayList
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.1.2.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.1.3.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.1.4.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.1.5.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.15.2.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.15.3.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.15.5.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.17.2.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.17.3.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.17.4.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.17.5.1")


        ls.Add("1.3.6.1.4.1.18334.1.2.1.2.1.1.2.1")
        ls.Add("1.3.6.1.4.1.18334.1.2.1.2.1.1.3.1")
        ls.Add("1.3.6.1.4.1.18334.1.2.1.2.1.1.4.1")
        ls.Add("1.3.6.1.4.1.18334.1.2.1.2.1.1.5.1")
        ls.Add("1.3.6.1.4.1.18334.1.2.1.2.1.15.2.1")
        ls.Add("1.3.6.1.4.1.18334.1.2.1.2.1.15.3.1")
        ls.Add("1.3.6.1.4.1.18334.1.2.1.2.1.15.5.1")
        ls.Add("1.3.6.1.4.1.18334.1.2.1.2.1.17.2.1")
        ls.Add("1.3.6.1.4.1.18334.1.2.1.2.1.17.3.1")
        ls.Add("1.3.6.1.4.1.18334.1.2.1.2.1.17.4.1")
        ls.Add("1.3.6.1.4.1.18334.1.2.1.2.1.17.5.1")

        ' Oid.xml is also written by Button9, so the list from whichever button ran last is what
        ' the file holds.
        XmlSerializeUtility.Save("C:\Documents and Settings\devuser\My Documents\DradeVio\SetupToolv101\bin\SystemData\Oid.xml", ls)
    End Sub

    ''' <summary>
    ''' Loads an ApplicationList from aaa.xml, wraps it in a TemplateHolder as TemplateData and
    ''' writes the wrapper to temptest.xml.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim th As New TemplateHolder
        ' The object returned by Load is assigned straight to an ApplicationList variable, so the
        ' file has to contain that type.
        Dim list As ApplicationList = XmlSerializeUtility.Load("C:\Documents and Settings\devuser\My Documents\DradeVio\SetupToolv101\bin\SystemData\aaa.xml", GetType(ApplicationList))
        th.TemplateData = list
        XmlSerializeUtility.Save("C:\Documents and Settings\devuser\My Documents\DradeVio\SetupToolv101\bin\SystemData\temptest.xml", th)
    End Sub


    ''' <summary>
    ''' Reads Template.xml as a TemplateHolder and writes it unchanged to temptest.xml, a
    ''' load-and-save round trip of the template file.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim holder As New TemplateHolder
        ' The holder created on the line above is replaced by the loaded one before it is used.
        holder = XmlSerializeUtility.Load("C:\Documents and Settings\devuser\My Documents\DradeVio\SetupToolv101\bin\SystemData\Template.xml", GetType(TemplateHolder))
        ' This is the same output file as Button7, so each of the two buttons overwrites the
        ' other's result.
        XmlSerializeUtility.Save("C:\Documents and Settings\devuser\My Documents\DradeVio\SetupToolv101\bin\SystemData\temptest.xml", holder)
    End Sub

    ''' <summary>
    ''' Writes 30 OID strings to Oid.xml, replacing any list written by Button6. The first 19
    ''' entries mostly end in .3, and the last 11 are exactly Button6's first block.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim ls As New ArrayList
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.1.2.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.1.4.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.1.5.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.17.2.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.17.3.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.17.4.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.17.5.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.15.2.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.15.5.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.20.2.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.20.3.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.20.4.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.20.5.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.21.2.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.21.3.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.21.4.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.21.5.3")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.26.2.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.26.5.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.1.2.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.1.3.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.1.4.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.1.5.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.15.2.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.15.3.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.15.5.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.17.2.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.17.3.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.17.4.1")
        ls.Add("1.3.6.1.4.1.18334.1.1.1.2.1.17.5.1")
        XmlSerializeUtility.Save("C:\Documents and Settings\devuser\My Documents\DradeVio\SetupToolv101\bin\SystemData\Oid.xml", ls)
        ' The OK box appears only if Save returned without throwing.
        System.Windows.Forms.MessageBox.Show("OK")
    End Sub

    ''' <summary>
    ''' Serializes a single version string to Version.xml in a SystemData folder other than the one
    ''' the other buttons use.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim m As String = "1.1.1.403"
        XmlSerializeUtility.Save("C:\Documents and Settings\devuser\My Documents\DradeVio\SetupToolv111\bin\SystemData\Version.xml", m)
        System.Windows.Forms.MessageBox.Show("OK")
    End Sub
End Class
