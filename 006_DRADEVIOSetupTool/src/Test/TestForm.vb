Imports DRADEVIO.SetupTool.View
Imports DRADEVIO.Framework
Imports DRADEVIO.Framework.Network
Imports DRADEVIO.Framework.Security
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.Framework.Devices.Search
Imports System.IO
Imports System.Threading.Thread

Namespace Test

    ''' <summary>
    ''' Developer test window. Each handler runs on its own and shares no state with the others,
    ''' apart from the files they write.
    ''' </summary>
    Public Class TestForm

        ''' <summary>
        ''' Builds the test window. Every handler below reads or writes controls created by
        ''' InitializeComponent, so none of them can run on a form whose constructor has not
        ''' finished.
        ''' </summary>
        Public Sub New()
            ' Visual Basic requires the base constructor call to be the first statement of a
            ' constructor, so the Form base is fully set up before InitializeComponent adds
            ' controls to it.
            MyBase.New()

            'この呼び出しは Windows フォーム デザイナで必要です。
            InitializeComponent()

            ' Assigned after InitializeComponent, so the value is in place once the controls have
            ' been built.
            Me.myUsedResource = False

        End Sub

        ''' <summary>
        ''' Writes a configuration file with three fixed settings.
        ''' </summary>
        Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
            ' The path is built from Application.StartupPath, so the file sits under the
            ' executable's folder whatever the current directory is.
            Dim config As Configuration.Config = Configuration.Config.GetInstance(Path.Combine(Application.StartupPath, "SystemData\SetupTool.config"))

            ' The three values are literals, so every click writes the same settings. To try other
            ' values, the literals themselves have to be edited.
            config.SnmpCommunityName = "public"
            config.IsWriteErrorLog = True
            ' OpenApiDefaultTimeOut is stored as the plain number 5. Its unit is whatever Config
            ' gives that property; nothing here converts it.
            config.OpenApiDefaultTimeOut = 5
            ' SaveToFile comes after the three assignments so the written file contains them.
            config.SaveToFile()
        End Sub

        ''' <summary>
        ''' Shows the machine's IP address, subnet mask and network range in two successive message
        ''' boxes.
        ''' </summary>
        Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
            ' The three locals hold one read of each LocalEnvironment property, so both message
            ' boxes below are built from the same values rather than from fresh reads.
            Dim ipaddress As System.Net.IPAddress
            Dim ipaddressrange As IpAddressRange
            Dim subnet As System.Net.IPAddress

            ' Button10 reads the same three LocalEnvironment properties but shows them in text
            ' boxes. Comparing the two handlers shows whether both paths report the same values.
            ipaddress = LocalEnvironment.MachineIpAddress
            ' In the first box the mask follows the address after one space. The range in the
            ' second box puts a hyphen between its two ends, with no spaces.
            subnet = LocalEnvironment.MachineSubnetMask
            ' NetworkSegment is read last. Nothing here recomputes the range from the address and
            ' mask; it is taken as LocalEnvironment supplies it.
            ipaddressrange = LocalEnvironment.NetworkSegment

            ' If either property returns Nothing, ToString raises a NullReferenceException here
            ' and no box is shown.
            MessageBox.Show(ipaddress.ToString() & " " & subnet.ToString())
            ' MessageBox.Show is modal, so this second box appears only after the first is
            ' dismissed.
            MessageBox.Show(ipaddressrange.StartAddress.ToString() & "-" & ipaddressrange.EndAddress.ToString())

        End Sub

        ''' <summary>
        ''' Appends the machine's IP address as one line to SystemData\test.txt, adding a line on
        ''' each click.
        ''' </summary>
        Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
            ' Only the address is read. Unlike Button2, neither the mask nor the range reaches the
            ' file.
            Dim ipaddress As System.Net.IPAddress

            ' The address is read before the file is opened, so an exception from this property
            ' leaves test.txt unopened and unchanged.
            ipaddress = LocalEnvironment.MachineIpAddress

            ' The True argument opens the file for append and creates it if absent. The SystemData
            ' folder must already exist, or StreamWriter throws DirectoryNotFoundException.
            Dim sw As New StreamWriter(Path.Combine(Application.StartupPath, "SystemData\test.txt"), True)
            ' WriteLine(Object) writes the address's ToString text. A Nothing address writes only
            ' the line terminator.
            sw.WriteLine(ipaddress)
            ' Close flushes the buffered text to disk. Without it the line may never reach the
            ' file.
            sw.Close()
        End Sub

        Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        End Sub

        Private Sub DiscoveredDevice(ByVal sender As Object, ByVal e As DeviceDiscoveredEventArgs)

        End Sub

        ''' <summary>
        ''' Writes DeviceList.xml with one device: the address in TextBox5 and the admin password in
        ''' TextBox6, encrypted as the program stores it.
        ''' </summary>
        Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
            ' The list starts empty on every click and nothing is read from the existing file
            ' first, so the object passed to Save holds exactly one device.
            Dim devList As New Device.DeviceIdList
            ' One DeviceId describes the single device being written. Its fields are filled below
            ' from the form and from this machine.
            Dim devId As New Device.DeviceId

            ' TextBox5.Text is copied as entered. No address format check runs here, so an empty
            ' or malformed entry is written as it stands.
            devId.IpAddress = TextBox5.Text
            ' The MAC address belongs to this computer. It comes from the same getLocalMacAddress
            ' call that Button6, Button7 and Button10 use, not from the device at TextBox5.
            devId.MacAddress = getLocalMacAddress()
            ' The password goes in as typed and stays in that form until encodingDevicePassword
            ' runs. DeviceOperator is written through directly, so a new DeviceId must already
            ' carry a DeviceOperator object.
            devId.DeviceOperator.Password = TextBox6.Text
            ' The entry is added before the encoding call, so the list handed to
            ' encodingDevicePassword already contains it.
            devList.Add(devId)

            ' The encode step must stay between Add and Save. Placed before Add, it would see an
            ' empty list; placed after Save, the file would already hold the typed password.
            ' Button8 undoes this step with decodingDevicePassowrd after it loads the file.
            encodingDevicePassword(devList)
            ' DeviceListFileName is the same name Button8 loads from, which is what lets Button8
            ' read back what this button wrote.
            Utilities.XmlSerializeUtility.Save(DeviceListFileName, devList)
            ' Runs only when Save returns without an exception, since nothing in this handler
            ' catches one.
            MessageBox.Show("ok")
        End Sub

        ''' <summary>
        ''' Encrypts TextBox1 with this machine's MAC address as the key into TextBox4.
        ''' </summary>
        Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
            ' TextBox1 is the plain text and the MAC text is the key. Button7 passes the same key
            ' to Decode, so on one machine TextBox4's output can be pasted into TextBox2 to try
            ' the round trip.
            TextBox4.Text = CryptoRijndael.Encode(getLocalMacAddress(), TextBox1.Text)
        End Sub

        ''' <summary>
        ''' Decrypts TextBox2 with this machine's MAC address as the key into TextBox3.
        ''' </summary>
        Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
            ' The key comes from this machine on every click, so text produced by Button6 on
            ' another computer is decoded here with this machine's MAC text. Nothing catches an
            ' exception from Decode, so it leaves the handler and TextBox3 keeps its previous
            ' text.
            TextBox3.Text = CryptoRijndael.Decode(getLocalMacAddress(), TextBox2.Text)
        End Sub

        ''' <summary>
        ''' Reads DeviceList.xml back and shows the first device's address and decrypted admin
        ''' password in TextBox5 and TextBox6.
        ''' </summary>
        Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
            ' Declared without New because the list is produced entirely by the Load call below.
            Dim devList As Device.DeviceIdList

            ' The GetType argument names the type that Load reads back, DeviceIdList, the same
            ' type Button5 saves. CType then converts the returned object to that type and throws
            ' InvalidCastException if it is another type.
            devList = CType(Utilities.XmlSerializeUtility.Load(DeviceListFileName, GetType(Device.DeviceIdList)), Device.DeviceIdList)
            ' Decoding runs on the whole list before any entry is read, so TextBox6 receives the
            ' decoded password rather than the stored form.
            decodingDevicePassowrd(devList)
            ' With an empty list neither box is assigned, so TextBox5 and TextBox6 keep whatever
            ' text they held before the click.
            If devList.Count > 0 Then
                ' Only the first entry is shown. A file written by Button5 holds one entry, so
                ' this is the device that button saved.
                TextBox5.Text = devList(0).IpAddress
                TextBox6.Text = devList(0).DeviceOperator.Password
            End If
        End Sub

        ''' <summary>
        ''' Shows this machine's IP address, subnet mask, MAC address and network range.
        ''' </summary>
        Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
            ' The boxes are filled one after another. If a later property read throws, the boxes
            ' filled before it keep their new text.
            TextBox7.Text = LocalEnvironment.MachineIpAddress.ToString()
            TextBox8.Text = LocalEnvironment.MachineSubnetMask.ToString()
            ' This is the same MAC text that Button6 and Button7 pass as the key, so the box shows
            ' the key those two buttons use on this machine.
            TextBox9.Text = getLocalMacAddress()
            ' NetworkSegment is read again on the next line for the end address instead of being
            ' kept in a local as Button2 does. Both reads go to the same property.
            TextBox10.Text = LocalEnvironment.NetworkSegment.StartAddress
            TextBox11.Text = LocalEnvironment.NetworkSegment.EndAddress
        End Sub

        ''' <summary>
        ''' Runs the adapter enumeration for the local machine.
        ''' </summary>
        Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
            ' EnumNetworkAdapters returns no value and assigns no control, so pressing this button
            ' leaves the form unchanged unless the WMI query throws.
            EnumNetworkAdapters()
        End Sub

        ''' <summary>
        ''' Walks the network adapter configurations reported by WMI and reads the address and
        ''' subnet arrays of each IP-enabled one.
        ''' </summary>
        Private Sub EnumNetworkAdapters()
            ' Win32_NetworkAdapterConfiguration also lists entries that have no hardware address.
            ' The MACAddress filter drops them before the IPEnabled test.
            Using nics As New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null")
                ' Without an explicit scope, the searcher queries the local root\cimv2 namespace. The
                ' work is done when the collection is enumerated below.
                Using moc As System.Management.ManagementObjectCollection = nics.Get()
                    ' Declared outside the loop and reassigned on each pass. For Each converts
                    ' each element of the collection to ManagementObject as it assigns it.
                    Dim mo As System.Management.ManagementObject

                    ' Each pass handles one row of the WMI result, that is, one adapter
                    ' configuration that has a MAC address.
                    For Each mo In moc
                        ' One loop variable serves both inner loops. It takes each address string
                        ' and then each subnet string.
                        Dim line As String
                        ' Only IP-enabled adapters have the IPAddress and IPSubnet arrays filled.
                        ' CType(Nothing, Boolean) yields False, so an adapter without the property is
                        ' skipped too.
                        If CType(mo("IPEnabled"), Boolean) Then
                            ' IPAddress is a string array, so an adapter with several addresses,
                            ' for example an IPv4 and an IPv6 address, yields several elements.
                            Dim ipAddresses As String() = CType(mo("IPAddress"), String())
                            ' IPSubnet is a second array read from the same adapter object, with
                            ' its own length.
                            Dim subnets As String() = CType(mo("IPSubnet"), String())

                            For Each line In ipAddresses
                            Next

                            For Each line In subnets
                            Next
                        End If
                    Next
                End Using
            End Using

        End Sub

        ''' <summary>
        ''' Builds five panel applications at positions 0 to 4 and serializes them to AppList.xml.
        ''' Each Index is set to the entry's position in the list, and the last entry is a blank
        ''' slot.
        ''' </summary>
        Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

            ' Entries are appended in the order Walkup, Fax with Account, Scure, Certified, blank.
            ' Nothing derives Index from the list, so reordering these blocks means renumbering
            ' each Index by hand.
            Dim applicationList As New Framework.Devices.Mosel.PanelApplications.ApplicationList
            ' Created with New in its declaration, so the first application needs no separate New
            ' before its With block.
            Dim application As New Framework.Devices.Mosel.PanelApplications.ApplicationInformation
            ' A scratch reference. A New ChoiceItem is assigned before each choice, so every
            ' Choices list holds its own ChoiceItem objects and no choice appears in two lists.
            Dim choiceItem As Framework.Devices.Mosel.PanelApplications.ChoiceItem
            ' Assigned a new FaxSetupInformation once per configured application, four times in
            ' all. The blank fifth entry receives none.
            Dim faxsetup As Framework.Devices.Mosel.PanelShared.FaxSetupInformation
            Dim group As Framework.Devices.Mosel.PanelShared.GroundAdjustSetting
            ' Replaced with a new SetupItem before each of the 76 items on the four screens, 19
            ' per screen, so each screen owns its items.
            Dim item As Framework.Devices.Mosel.PanelApplications.SetupItem
            ' Replaced with New before each choice list. Calling Choices.Add on the previous
            ' object would append to a list already attached to an earlier item.
            Dim selectType As Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            ' The first of five FtpServerSetting objects, one per entry. The other four are
            ' created with New just before their With blocks.
            Dim ftpServerSetting As New Framework.Devices.Mosel.PanelApplications.FtpServerSetting
            ' The first application's screen. Later applications each replace this variable with a
            ' new SetupChildScreen.
            Dim screen As New Framework.Devices.Mosel.PanelApplications.SetupChildScreen
            Dim sharpness As Framework.Devices.Mosel.PanelShared.SharpnessSetting
            ' Replaced with a new StringTypeItem before each later string item, so every string
            ' item carries its own length limits.
            Dim stringType As New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            ' Declared without New. Each of the eight date-time items, two per screen, gets its
            ' own object, created just before that item.
            Dim dateTimeType As Framework.Devices.Mosel.PanelApplications.DateTimeTypeItem

            ' Port 21 and passive mode are set explicitly. The address, login and server fields
            ' start as empty strings rather than being left unset.
            With ftpServerSetting
                .Address = ""
                .AnonymouseAccess = False
                ' CertificationMethod and CertificationType take values from two different
                ' enumerations, one under Framework.Infrastructure and one under
                ' Framework.Devices, so each property needs its own enum type.
                .CertificationMethod = Framework.Infrastructure.FtpCertificationTypes.Auto
                .CertificationType = Framework.Devices.FromDeviceLoginTypes.CustomLoginName
                .DataTxAddress = ""
                ' Passive mode on and UseProxy off are the only connection switches set. With the
                ' address fields empty, this object holds no server address yet.
                .IsPassiveMode = True
                .LoginId = ""
                .LoginPassword = ""
                .Port = 21
                .ServerName = ""
                .UseProxy = False
            End With

            ' This StringTypeItem was created with New in its declaration, so the first item needs
            ' no separate New before its limits are set.
            With stringType
                ' Every string item in the list gets an empty DefaultValue. The items differ only
                ' in their length limits and flags.
                .DefaultValue = ""
                ' UserID accepts 1 to 21 characters. Each application repeats this same limit for
                ' its ID item.
                .MaxLength = 21
                .MinLength = 1
            End With

            ' Before each item, the code creates a new SetupItem and a new value object instead of
            ' changing the previous ones. Items already added to screen.Items still point at their
            ' own instances.
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                ' UserID keeps this label, the 1 to 21 limit, and Tag and Enabled both True in all
                ' four configured applications.
                .Text = "UserID"
                .TagName = "ID"
                ' In every item in this list, Tag and Enabled are set to the same value. Keep them
                ' paired when an item is switched on or off for one application.
                .Tag = True
                ' Unlike every later item, this one never sets Value.ItemType, so the first UserID
                ' entry keeps whatever ItemType a new StringTypeItem starts with.
                .Value = stringType
                .Enabled = True
            End With
            ' Every screen adds the same 19 TagNames in the same order: ID through
            ' TimeoutDateTime. The applications differ only in Text, Tag, Enabled and the
            ' defaults, so keep the order aligned when adding or removing an item.
            screen.Items.Add(item)

            ' A new object is needed here. If this New were dropped, MaxLength 59 below would land
            ' on the object UserID already holds, and both items would be limited to 59
            ' characters.
            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                ' FromName accepts 1 to 59 characters.
                .MaxLength = 59
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                ' FromName is enabled only in Walkup. The three other configured applications set
                ' its Tag and Enabled to False.
                .Text = "FromName"
                .TagName = "Name"
                .Tag = True
                .Value = stringType
                .Enabled = True
                ' ItemType is assigned through .Value, so it must follow the line that sets
                ' .Value. Placed earlier, it would change the value object left over from the
                ' previous item, or fail on a new SetupItem whose Value is still Nothing.
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                ' Every phone or fax number item uses 1 to 31 characters.
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                ' The label and TagName differ here, FaxNumber against GeneralFaxNumber, just as
                ' TeleNumber and GeneralVoiceNumber do below.
                .Text = "FaxNumber"
                .TagName = "GeneralFaxNumber"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            ' TeleNumber gets its own object with the same 1 to 31 limit as FaxNumber. Equal
            ' values here do not mean a shared instance.
            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "TeleNumber"
                .TagName = "GeneralVoiceNumber"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                ' PersonalFax# and PersonalVoice# are enabled only here in Walkup, like the other
                ' sender fields, and disabled in the three other applications.
                .Text = "PersonalFax#"
                .TagName = "PersonalFaxNumber"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "PersonalVoice#"
                .TagName = "PersonalVoiceNumber"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                ' Password accepts 1 to 11 characters. The same limit applies to UserPassword in
                ' the later applications.
                .MaxLength = 11
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                ' Text is the visible label and can change between applications ("Password" here,
                ' "UserPassword" later), while TagName stays "Password". TagName is the value that
                ' stays constant across the list.
                .Text = "Password"
                .TagName = "Password"
                ' Walkup is the only application that switches this item off. The other three
                ' label it UserPassword and turn it on.
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            ' The Authentication list is None then Password. DefaultIndex 0 preselects "None".
            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                ' Both Authentication choices are marked Available. The list, its order and
                ' DefaultIndex 0 repeat unchanged in all four applications.
                .Name = "None"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Password"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            selectType.DefaultIndex = 0
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Authentication"
                .TagName = "Authentication"
                ' Authentication is enabled in all four configured applications.
                .Tag = True
                .Enabled = True
                .Value = selectType
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            ' Resolution offers Normal then Fine. DefaultIndex 0 preselects "Normal" in every
            ' application.
            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Normal"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Fine"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            selectType.DefaultIndex = 0
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                ' FaxResolution is enabled in all four configured applications, with the same two
                ' choices each time.
                .Text = "FaxResolution"
                .TagName = "Resolution"
                .Tag = True
                .Value = selectType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            ' These choices leave Available and DefaultIndex unset, so they keep the
            ' SelectTypeItem and ChoiceItem starting values. The item is disabled in this
            ' application.
            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                ' TIFF, PDF and Native sit at positions 0, 1 and 2. The Format lists on the other
                ' three screens repeat this order with the same positions.
                .Name = "TIFF"
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "PDF"
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Native"
            End With
            selectType.Choices.Add(choiceItem)
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Format"
                .TagName = "Format"
                ' Format is disabled here and has no DefaultIndex. The later applications that
                ' enable Format set DefaultIndex to 1.
                .Tag = False
                .Value = selectType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            ' Subject gets the same 1 to 69 limit in all four configured applications, and it is
            ' enabled in each of them.
            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                ' Subject accepts 1 to 69 characters, the longest limit in the list.
                .MaxLength = 69
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Subject"
                .TagName = "Subject"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            ' Walkup's two date-time items, DelaySendDateTime and TimeoutDateTime, both set
            ' DefaultDisplayDeviceTime True and both stay disabled.
            dateTimeType = New Framework.Devices.Mosel.PanelApplications.DateTimeTypeItem

            ' The item is created before the flag is set on dateTimeType. The two steps touch
            ' different objects, so their order does not matter as long as both come before the
            ' With block that joins them.
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            ' The flag is set on dateTimeType before it is attached below, so it is part of the
            ' value this item carries.
            dateTimeType.DefaultDisplayDeviceTime = True
            With item
                .Text = "DelaySendDateTime"
                .TagName = "DelaySendDateTime"
                .Tag = False
                .Value = dateTimeType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.DateTime
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                ' Both billing codes accept 1 to 15 characters.
                .MaxLength = 15
                .MinLength = 1
            End With

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                ' BillingCode1 and BillingCode2 are enabled in all four configured applications.
                ' Each has a separate object with the same 1 to 15 limit.
                .Text = "BillingCode1"
                .TagName = "BillingCode1"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            ' BillingCode2 needs its own StringTypeItem even though its limits match
            ' BillingCode1's. That way either item's limits can later be changed without touching
            ' the other.
            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 15
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "BillingCode2"
                .TagName = "BillingCode2"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                ' CoverSheet accepts 1 to 13 characters.
                .MaxLength = 13
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                ' CoverSheet is enabled in all four configured applications with the same 1 to 13
                ' limit.
                .Text = "CoverSheet"
                .TagName = "CoverSheet"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            ' DocumentPassword starts from a new object like the others. Its 0 minimum is set
            ' explicitly rather than left to the constructor.
            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                ' The 11-character maximum matches the Password item above. DocumentPassword keeps
                ' this 0 to 11 range on all four screens.
                .MaxLength = 11
                ' This is the only string item with MinLength 0, so DocumentPassword alone accepts
                ' an empty value. Every other string item requires at least one character.
                .MinLength = 0
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                ' Walkup and the second screen use the label DocumentPassword. The third and
                ' fourth screens label the same TagName DocPassword.
                .Text = "DocumentPassword"
                .TagName = "DocumentPassword"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            ' The Delivery choices are Normal, Secure, Certified and SecureCertified in that
            ' order. DefaultIndex values in later applications index into this same order.
            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                ' These four choices set no Available. The enabled Delivery lists on the third and
                ' fourth screens mark all four choices Available True.
                .Name = "Normal"
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Secure"
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Certified"
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "SecureCertified"
            End With
            selectType.Choices.Add(choiceItem)
            ' DefaultIndex 0 selects Normal even though this Delivery item is disabled. The second
            ' screen repeats that default.
            selectType.DefaultIndex = 0

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Delivery"
                .TagName = "Delivery"
                ' Delivery stays off in Walkup and in Fax with Account.
                .Tag = False
                .Value = selectType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            ' HoldForPreview offers Yes then No. DefaultIndex 0 preselects "Yes" in all four
            ' applications, although the item is disabled in each.
            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                ' None of the Yes and No choices set Available, on any of the four screens.
                .Name = "Yes"
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "No"
            End With
            selectType.Choices.Add(choiceItem)
            selectType.DefaultIndex = 0
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "HoldForPreview"
                .TagName = "HoldForPreview"
                .Tag = False
                .Value = selectType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)


            ' TimeoutDateTime gets a separate DateTimeTypeItem. Sharing the DelaySendDateTime
            ' object would tie both items to one DefaultDisplayDeviceTime value.
            dateTimeType = New Framework.Devices.Mosel.PanelApplications.DateTimeTypeItem

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            dateTimeType.DefaultDisplayDeviceTime = True
            With item
                ' TimeoutDateTime is disabled, with DefaultDisplayDeviceTime True, in all four
                ' configured applications.
                .Text = "TimeoutDateTime"
                .TagName = "TimeoutDateTime"
                .Tag = False
                .Value = dateTimeType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.DateTime
            End With
            screen.Items.Add(item)


            ' faxsetup is attached below with none of its properties set, so its stored values are
            ' those the FaxSetupInformation constructor gives.
            faxsetup = New Framework.Devices.Mosel.PanelShared.FaxSetupInformation

            group = New Framework.Devices.Mosel.PanelShared.GroundAdjustSetting()
            group.IsManualSetting = False
            sharpness = New Framework.Devices.Mosel.PanelShared.SharpnessSetting
            sharpness.UseSharpness = False

            ' Index 0 matches this entry's position as the first item added to applicationList.
            With application
                .Index = 0
                .Name = "Walkup"
                ' The entry holds a reference to ftpServerSetting. The later New at the second
                ' application points only the local variable elsewhere, so this object and its
                ' explicit values stay with Walkup.
                .ServerSetting = ftpServerSetting
                ' IsBlank False marks a configured entry. The fifth entry is the only one that
                ' sets it True.
                .IsBlank = False
                ' The screen and its 19 items become this application's first panel screen. The
                ' local screen variable is replaced with a new one before the next application
                ' starts.
                .PanelFirstScreen = screen
                ' FaxSetting gets this application's own FaxSetupInformation. The next application
                ' creates another one rather than sharing this one.
                .FaxSetting = faxsetup
            End With
            ' After this Add, applicationList holds one entry at position 0: Walkup, with its
            ' 19-item screen, of which 12 items are enabled and 7 disabled.
            applicationList.Add(application)

            ' A new SetupChildScreen is needed here. Without it, the next application would add
            ' its items to the list already attached to the "Walkup" entry.
            screen = New Framework.Devices.Mosel.PanelApplications.SetupChildScreen()


            ' The second screen rebuilds all 19 items from scratch and copies nothing from Walkup.
            ' A change meant for every application has to be repeated on each screen.
            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 21
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "UserID"
                .TagName = "ID"
                .Tag = True
                .Value = stringType
                .Enabled = True
                ' Unlike the first UserID, this one sets ItemType to String, as every later string
                ' item does.
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 59
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "FromName"
                .TagName = "Name"
                ' In "Fax with Account" the sender identity items (FromName through
                ' PersonalVoice#) are disabled, and UserPassword is enabled instead.
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "FaxNumber"
                .TagName = "GeneralFaxNumber"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "TeleNumber"
                .TagName = "GeneralVoiceNumber"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "PersonalFax#"
                .TagName = "PersonalFaxNumber"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "PersonalVoice#"
                .TagName = "PersonalVoiceNumber"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 11
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                ' The label becomes UserPassword while TagName stays Password. The 1 to 11 limit
                ' is the same as on Walkup's disabled Password item.
                .Text = "UserPassword"
                .TagName = "Password"
                .Tag = True
                .Value = stringType
                ' UserPassword is enabled on this screen and on the two that follow.
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            ' Authentication repeats Walkup's list unchanged: None and Password, both Available,
            ' with DefaultIndex 0.
            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "None"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Password"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            selectType.DefaultIndex = 0
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Authentication"
                .TagName = "Authentication"
                .Tag = True
                .Value = selectType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Normal"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Fine"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            selectType.DefaultIndex = 0
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "FaxResolution"
                .TagName = "Resolution"
                .Tag = True
                .Value = selectType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            ' Format is built as in Walkup: three choices without Available, no DefaultIndex, and
            ' the item disabled.
            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "TIFF"
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "PDF"
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Native"
            End With
            selectType.Choices.Add(choiceItem)

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Format"
                .TagName = "Format"
                .Tag = False
                .Value = selectType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 69
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Subject"
                .TagName = "Subject"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            ' Unlike the other date-time items, this DelaySendDateTime value never sets
            ' DefaultDisplayDeviceTime. It is also the only DelaySendDateTime that is enabled, in
            ' the "Fax with Account" application.
            dateTimeType = New Framework.Devices.Mosel.PanelApplications.DateTimeTypeItem

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "DelaySendDateTime"
                .TagName = "DelaySendDateTime"
                .Tag = True
                .Value = dateTimeType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.DateTime
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 15
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "BillingCode1"
                .TagName = "BillingCode1"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 15
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "BillingCode2"
                .TagName = "BillingCode2"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 13
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "CoverSheet"
                .TagName = "CoverSheet"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            ' DocumentPassword keeps MinLength 0 here too, so an empty value stays within its
            ' range even while the item is disabled.
            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 11
                .MinLength = 0
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "DocumentPassword"
                .TagName = "DocumentPassword"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            ' Delivery is rebuilt like Walkup's: four choices without Available, DefaultIndex 0
            ' for Normal, and the item disabled.
            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Normal"
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Secure"
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Certified"
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "SecureCertified"
            End With
            selectType.Choices.Add(choiceItem)
            selectType.DefaultIndex = 0

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Delivery"
                .TagName = "Delivery"
                .Tag = False
                .Value = selectType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            ' HoldForPreview is rebuilt with Yes and No, DefaultIndex 0, and the item disabled, as
            ' on Walkup's screen.
            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Yes"
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "No"
            End With
            selectType.Choices.Add(choiceItem)
            selectType.DefaultIndex = 0
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "HoldForPreview"
                .TagName = "HoldForPreview"
                .Tag = False
                .Value = selectType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)


            ' As in Walkup, a new DateTimeTypeItem with DefaultDisplayDeviceTime True backs a
            ' disabled TimeoutDateTime.
            dateTimeType = New Framework.Devices.Mosel.PanelApplications.DateTimeTypeItem

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            dateTimeType.DefaultDisplayDeviceTime = True
            With item
                .Text = "TimeoutDateTime"
                .TagName = "TimeoutDateTime"
                .Tag = False
                .Value = dateTimeType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.DateTime
            End With
            screen.Items.Add(item)


            ' A new FaxSetupInformation for this entry, again left at its constructor values.
            faxsetup = New Framework.Devices.Mosel.PanelShared.FaxSetupInformation

            group = New Framework.Devices.Mosel.PanelShared.GroundAdjustSetting()
            group.IsManualSetting = False
            sharpness = New Framework.Devices.Mosel.PanelShared.SharpnessSetting
            sharpness.UseSharpness = False

            ' A fresh ApplicationInformation lets the With block below fill a new entry instead of
            ' rewriting the one already added at Index 0.
            application = New Framework.Devices.Mosel.PanelApplications.ApplicationInformation
            ' Only the first application gets explicit FTP values. This entry and the later ones
            ' keep a new FtpServerSetting with its constructor defaults.
            ftpServerSetting = New Framework.Devices.Mosel.PanelApplications.FtpServerSetting

            With application
                ' Index 1 matches this entry's position as the second item in applicationList.
                .Index = 1
                ' Counted from the screen above, this entry has 9 of its 19 items enabled: UserID,
                ' UserPassword, Authentication, FaxResolution, Subject, DelaySendDateTime,
                ' BillingCode1, BillingCode2 and CoverSheet.
                .Name = "Fax with Account"
                ' This is the freshly created FtpServerSetting, not Walkup's. No field is assigned
                ' on it before it is attached.
                .ServerSetting = ftpServerSetting
                .IsBlank = False
                .PanelFirstScreen = screen
                .FaxSetting = faxsetup
            End With
            ' applicationList now holds two entries, at positions 0 and 1.
            applicationList.Add(application)

            ' As before the second screen, a fresh SetupChildScreen keeps the third application's
            ' items out of the list attached to Fax with Account.
            screen = New Framework.Devices.Mosel.PanelApplications.SetupChildScreen()


            ' The third screen starts like the second: UserID on, the sender fields off,
            ' UserPassword on. It differs only from Format onward: Format, DocPassword and
            ' Delivery are enabled, and DelaySendDateTime is off.
            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 21
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "UserID"
                .TagName = "ID"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 59
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "FromName"
                .TagName = "Name"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "FaxNumber"
                .TagName = "GeneralFaxNumber"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "TeleNumber"
                .TagName = "GeneralVoiceNumber"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "PersonalFax#"
                .TagName = "PersonalFaxNumber"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "PersonalVoice#"
                .TagName = "PersonalVoiceNumber"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 11
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "UserPassword"
                ' UserPassword again, with TagName Password, 1 to 11 characters, and the item
                ' enabled.
                .TagName = "Password"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "None"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Password"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            selectType.DefaultIndex = 0
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Authentication"
                .TagName = "Authentication"
                .Tag = True
                .Value = selectType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Normal"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Fine"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            selectType.DefaultIndex = 0
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "FaxResolution"
                .TagName = "Resolution"
                .Tag = True
                .Value = selectType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            ' Here each Format choice is marked Available True. The disabled Format lists on the
            ' first two screens leave Available unset.
            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "TIFF"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "PDF"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Native"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            ' DefaultIndex 1 preselects "PDF" out of TIFF, PDF and Native. This is also the first
            ' Format list that sets Available on its choices and is enabled.
            selectType.DefaultIndex = 1

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Format"
                .TagName = "Format"
                ' Format is enabled only in the last two configured applications, both defaulting
                ' to PDF.
                .Tag = True
                .Value = selectType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 69
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Subject"
                .TagName = "Subject"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            ' This DelaySendDateTime leaves DefaultDisplayDeviceTime unset, like the second
            ' screen's, but here Tag and Enabled are both False.
            dateTimeType = New Framework.Devices.Mosel.PanelApplications.DateTimeTypeItem

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "DelaySendDateTime"
                .TagName = "DelaySendDateTime"
                .Tag = False
                .Value = dateTimeType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.DateTime
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 15
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "BillingCode1"
                .TagName = "BillingCode1"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 15
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "BillingCode2"
                .TagName = "BillingCode2"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 13
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "CoverSheet"
                .TagName = "CoverSheet"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                ' MaxLength 11 and MinLength 0 are unchanged. On this screen the range applies to
                ' an enabled item, so an empty entry is within the allowed range.
                .MaxLength = 11
                .MinLength = 0
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                ' The label is "DocPassword", but TagName stays "DocumentPassword" as in the other
                ' applications.
                .Text = "DocPassword"
                .TagName = "DocumentPassword"
                ' This application is the only one that enables the document password.
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            ' Unlike the first two screens, each Delivery choice here is marked Available True.
            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Normal"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Secure"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Certified"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "SecureCertified"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            ' DefaultIndex is zero-based into Choices. Here 1 selects "Secure" from Normal,
            ' Secure, Certified, SecureCertified.
            selectType.DefaultIndex = 1

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Delivery"
                .TagName = "Delivery"
                ' Delivery is enabled only in the last two configured applications, with different
                ' defaults.
                .Tag = True
                .Value = selectType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            ' HoldForPreview stays disabled with DefaultIndex 0 here as well.
            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Yes"
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "No"
            End With
            selectType.Choices.Add(choiceItem)
            selectType.DefaultIndex = 0
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "HoldForPreview"
                .TagName = "HoldForPreview"
                .Tag = False
                .Value = selectType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)


            ' The same disabled TimeoutDateTime with DefaultDisplayDeviceTime True as on the first
            ' two screens.
            dateTimeType = New Framework.Devices.Mosel.PanelApplications.DateTimeTypeItem

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            dateTimeType.DefaultDisplayDeviceTime = True
            With item
                .Text = "TimeoutDateTime"
                .TagName = "TimeoutDateTime"
                .Tag = False
                .Value = dateTimeType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.DateTime
            End With
            screen.Items.Add(item)


            ' The third FaxSetupInformation, attached below with its constructor values.
            faxsetup = New Framework.Devices.Mosel.PanelShared.FaxSetupInformation

            group = New Framework.Devices.Mosel.PanelShared.GroundAdjustSetting()
            group.IsManualSetting = False
            sharpness = New Framework.Devices.Mosel.PanelShared.SharpnessSetting
            sharpness.UseSharpness = False

            application = New Framework.Devices.Mosel.PanelApplications.ApplicationInformation
            ' Each configured application after Walkup receives its own FtpServerSetting with no
            ' fields set; this one belongs to the third entry.
            ftpServerSetting = New Framework.Devices.Mosel.PanelApplications.FtpServerSetting

            With application
                ' Index 2 matches this entry's position in applicationList.
                .Index = 2
                ' Counted from its screen, this entry has 11 of 19 items enabled: UserID,
                ' UserPassword, Authentication, FaxResolution, Format, Subject, BillingCode1,
                ' BillingCode2, CoverSheet, DocPassword and Delivery.
                .Name = "Scure"
                .ServerSetting = ftpServerSetting
                .IsBlank = False
                .PanelFirstScreen = screen
                .FaxSetting = faxsetup
            End With
            ' applicationList now holds three entries, at positions 0 to 2.
            applicationList.Add(application)

            ' A fresh screen again, so the fourth application's 19 items do not join the list held
            ' by the third.
            screen = New Framework.Devices.Mosel.PanelApplications.SetupChildScreen()

            ' The fourth screen repeats the third item for item except for two values: DocPassword
            ' is switched off, and Delivery defaults to index 2 instead of 1.
            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 21
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "UserID"
                .TagName = "ID"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 59
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "FromName"
                .TagName = "Name"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "FaxNumber"
                .TagName = "GeneralFaxNumber"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "TeleNumber"
                .TagName = "GeneralVoiceNumber"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "PersonalFax#"
                .TagName = "PersonalFaxNumber"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 31
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "PersonalVoice#"
                .TagName = "PersonalVoiceNumber"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 11
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "UserPassword"
                .TagName = "Password"
                ' UserPassword is enabled here as on the second and third screens.
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "None"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Password"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            selectType.DefaultIndex = 0
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Authentication"
                .TagName = "Authentication"
                .Tag = True
                .Value = selectType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Normal"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Fine"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            selectType.DefaultIndex = 0
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "FaxResolution"
                .TagName = "Resolution"
                .Tag = True
                .Value = selectType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "TIFF"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "PDF"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Native"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            ' DefaultIndex 1 again selects PDF, matching the third screen.
            selectType.DefaultIndex = 1

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Format"
                .TagName = "Format"
                .Tag = True
                .Value = selectType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 69
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Subject"
                .TagName = "Subject"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            ' As on the third screen, this DelaySendDateTime sets no DefaultDisplayDeviceTime and
            ' is disabled.
            dateTimeType = New Framework.Devices.Mosel.PanelApplications.DateTimeTypeItem

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "DelaySendDateTime"
                .TagName = "DelaySendDateTime"
                .Tag = False
                .Value = dateTimeType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.DateTime
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 15
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "BillingCode1"
                .TagName = "BillingCode1"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 15
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "BillingCode2"
                .TagName = "BillingCode2"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 13
                .MinLength = 1
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "CoverSheet"
                .TagName = "CoverSheet"
                .Tag = True
                .Value = stringType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            stringType = New Framework.Devices.Mosel.PanelApplications.StringTypeItem
            With stringType
                .DefaultValue = ""
                .MaxLength = 11
                .MinLength = 0
            End With
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                ' The label stays DocPassword as on the third screen, but Tag and Enabled are both
                ' False here.
                .Text = "DocPassword"
                .TagName = "DocumentPassword"
                .Tag = False
                .Value = stringType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.String
            End With
            screen.Items.Add(item)

            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Normal"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Secure"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Certified"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "SecureCertified"
                .Available = True
            End With
            selectType.Choices.Add(choiceItem)
            ' Same four choices, but DefaultIndex 2 makes "Certified" the preselected delivery for
            ' this application.
            selectType.DefaultIndex = 2

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "Delivery"
                .TagName = "Delivery"
                ' Enabled here as on the third screen. The two enabled Delivery items differ only
                ' in DefaultIndex.
                .Tag = True
                .Value = selectType
                .Enabled = True
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)

            selectType = New Framework.Devices.Mosel.PanelApplications.SelectTypeItem
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "Yes"
            End With
            selectType.Choices.Add(choiceItem)
            choiceItem = New Framework.Devices.Mosel.PanelApplications.ChoiceItem
            With choiceItem
                .Name = "No"
            End With
            selectType.Choices.Add(choiceItem)
            selectType.DefaultIndex = 0
            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            With item
                .Text = "HoldForPreview"
                .TagName = "HoldForPreview"
                .Tag = False
                .Value = selectType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.SelectType
            End With
            screen.Items.Add(item)


            dateTimeType = New Framework.Devices.Mosel.PanelApplications.DateTimeTypeItem

            item = New Framework.Devices.Mosel.PanelApplications.SetupItem
            dateTimeType.DefaultDisplayDeviceTime = True
            With item
                .Text = "TimeoutDateTime"
                .TagName = "TimeoutDateTime"
                .Tag = False
                .Value = dateTimeType
                .Enabled = False
                .Value.ItemType = Framework.Devices.Mosel.PanelApplications.ItemValueTypes.DateTime
            End With
            screen.Items.Add(item)


            ' The fourth and last FaxSetupInformation. The blank entry that follows is given none.
            faxsetup = New Framework.Devices.Mosel.PanelShared.FaxSetupInformation

            group = New Framework.Devices.Mosel.PanelShared.GroundAdjustSetting()
            group.IsManualSetting = False
            sharpness = New Framework.Devices.Mosel.PanelShared.SharpnessSetting
            sharpness.UseSharpness = False

            application = New Framework.Devices.Mosel.PanelApplications.ApplicationInformation
            ' The fourth entry's own FtpServerSetting, left at its constructor values like those
            ' of the second and third.
            ftpServerSetting = New Framework.Devices.Mosel.PanelApplications.FtpServerSetting

            With application
                ' Index 3 matches this entry's position in applicationList.
                .Index = 3
                ' This entry has 10 of 19 items enabled: the same 11 as the third application,
                ' minus DocPassword.
                .Name = "Certified"
                .ServerSetting = ftpServerSetting
                .IsBlank = False
                ' PanelFirstScreen receives the fourth screen, the last one built. The blank entry
                ' that follows gets no screen.
                .PanelFirstScreen = screen
                .FaxSetting = faxsetup
            End With
            ' applicationList now holds four entries, at positions 0 to 3.
            applicationList.Add(application)

            '   Applicaion blank
            application = New Framework.Devices.Mosel.PanelApplications.ApplicationInformation
            ' The blank entry still gets its own new FtpServerSetting rather than sharing the
            ' fourth application's.
            ftpServerSetting = New Framework.Devices.Mosel.PanelApplications.FtpServerSetting

            With application
                ' Index 4 keeps the list numbering continuous after the four configured
                ' applications.
                .Index = 4
                ' An empty Name, together with IsBlank True below, describes the free slot.
                .Name = ""
                .ServerSetting = ftpServerSetting
                ' Only Index, Name, ServerSetting and IsBlank are set. PanelFirstScreen and
                ' FaxSetting are never assigned, so they keep whatever a new
                ' ApplicationInformation starts with.
                .IsBlank = True
            End With
            ' applicationList ends with five entries, Index 0 to 4, with the blank one last.
            applicationList.Add(application)

            ' Saving runs only after all five entries are in applicationList. A change to any
            ' entry above must be made before this call to reach the file.
            Utilities.XmlSerializeUtility.Save(System.IO.Path.Combine(SystemDataDirectory, "AppList.xml"), applicationList)
            ' Shown only if Save returns without throwing, so "ok" confirms the file was written.
            MessageBox.Show("ok")
        End Sub


    End Class

End Namespace
