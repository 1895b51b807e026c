' Single shared factory that builds the setup elements of this application. These are the choice
' lists, the string and date-time items, the screen of extension items, and the fixed hidden items
' placed on an application's first screen. CreatInstance creates the instance on its first call
' with a resource wrapper, and every Name or Text that is not a literal is looked up through that
' wrapper with keys built from the constants below. GetAllExtensionItemData assembles the
' extension screen, then fills each item's message and button text by position. setFixedElement
' rewrites an application's first screen so that five hidden items come before its existing ones.
Imports DRADEVIO.Framework.Devices
Namespace PanelApplications.Factory
    ''' <summary>
    ''' There is a abstruct factory methods pattarn in GOF.
    '''  This class is sigleton class with abstruct factory methods pattarn.
    ''' </summary>
    Public Class ElementFactory
#Region "Field Valiable"
        ''' <summary>
        ''' Number of numbered resource strings read for the default messages and button names.
        ''' GetAllExtensionItemData reads them by item position, so this must be at least the number
        ''' of items that method builds.
        ''' </summary>
        Const EXTENSION_ITEM_COUNT As Integer = 17
        ''' <summary>
        ''' Key prefix. For example, CreateChoicesResourceId("Auth.None") gives
        ''' "DRADEVIO.SetupTool.Device.Applications.Extension.ChoicesName.Auth.None".
        ''' </summary>
        Const RESOUCE_ID_ITEM_HEADER = "DRADEVIO.SetupTool.Device.Applications"
        ''' <summary>
        ''' The item index is appended with no separator, for example
        ''' "DRADEVIO.SetupTool.Device.Applications.Extension.DefaultMessage0".
        ''' </summary>
        Const EXTENSION_ITEM_DEFAULT_MESSAGE As String = "Extension.DefaultMessage"
        ''' <summary>
        ''' Numbered the same way as the default-message key: the item position is appended with no
        ''' separator.
        ''' </summary>
        Const EXTENSION_ITEM_DEFAULT_BUTTONNAME As String = "Extension.DefaultButtonName"
        ''' <summary>
        ''' Placed between the header and the caller's choice name in CreateChoicesResourceId.
        ''' </summary>
        Const EXTENSION_CHOICES_NAME As String = "Extension.ChoicesName"
        ''' <summary>
        ''' Set once in the private constructor and used by every lookup; the shared instance keeps
        ''' the first wrapper it was given.
        ''' </summary>
        Private resLoader As Framework.Utilities.ResourceManagerWrapper
#End Region
#Region "Method(Private)"
        ''' <summary>
        ''' Return choice data which expresse Authentication schma selection.
        ''' </summary>
        Public Function AuthenticationChoices() As ChoiceItemList
            ' Two entries in fixed order, None then password. The schema codes "None" and "Pw" are
            ' what gets written, while the displayed names come from resources.
            Dim coice As ChoiceItem
            Dim choices As New ChoiceItemList
            coice = New ChoiceItem
            With coice
                .Available = True
                .Schema = "None"
                .Name = resLoader.GetString(CreateChoicesResourceId("Auth.None"))
                .OutputType = ChoiceOutputTypes.OutputTagAndData
            End With
            choices.Add(coice)
            coice = New ChoiceItem
            With coice
                .Available = True
                .Schema = "Pw"
                .Name = resLoader.GetString(CreateChoicesResourceId("Auth.Password"))
                .OutputType = ChoiceOutputTypes.OutputTagAndData
            End With
            choices.Add(coice)

            Return choices
        End Function
        ''' <summary>
        ''' Create element which expresse Authentication schma selection.
        ''' </summary>
        Public Function CreateAuthenticationChoices() As SelectTypeItem
            ' Each call builds new ChoiceItem objects, so changing one element's choices does not
            ' affect another element.
            Dim item As New SelectTypeItem
            item.Choices = AuthenticationChoices()
            item.ItemType = ItemValueTypes.ChoiceType
            Return item
        End Function


        Public Function CreateChoicesResourceId(ByVal choiceName As String) As String
            ' Example: "Delivery.Secure" gives
            ' "DRADEVIO.SetupTool.Device.Applications.Extension.ChoicesName.Delivery.Secure".
            Dim choicesResID As String = RESOUCE_ID_ITEM_HEADER & "." & EXTENSION_CHOICES_NAME
            Return choicesResID & "." & choiceName
        End Function

        Private Function createDateTimeTypeItem() As DateTimeTypeItem
            Dim dateTime As New DateTimeTypeItem
            With dateTime
                .ItemType = ItemValueTypes.DateTimeType
                ' Device time is shown by default, while DisplayType keeps DateTimeTypeItem's own
                ' default of showing both date and time.
                .DefaultDisplayDeviceTime = True
            End With
            Return dateTime
        End Function
        ''' <summary>
        ''' Create delivery choice element
        ''' </summary>
        Public Function CreateDeliveryChoices() As SelectTypeItem
            Dim item As New SelectTypeItem
            item.Choices = DeliveryChoices()
            item.ItemType = ItemValueTypes.ChoiceType
            Return item
        End Function
#End Region
#Region "Method(Public)"
        ''' <summary>
        ''' Holds the single instance; it is Nothing until CreatInstance is first called.
        ''' </summary>
        Private Shared factory As ElementFactory = Nothing
        Public Shared Function CreatInstance(ByVal resMan As Framework.Utilities.ResourceManagerWrapper) As ElementFactory
            ' Only the first call uses resMan; later calls return the existing factory and ignore
            ' their argument.
            If IsNothing(factory) Then
                factory = New ElementFactory(resMan)
            End If
            Return factory
        End Function
        Public Function CreateFormatChoices() As SelectTypeItem
            Dim coice As ChoiceItem
            Dim item As New SelectTypeItem
            coice = New ChoiceItem
            With coice
                .Available = True
                ' The schema codes TIF, PDF and Ntv are written out, and the names are literal
                ' strings, not resource lookups. setFixedElement uses this order as an index: 0 is
                ' TIFF, 1 is PDF and 2 is Native.
                .Schema = "TIF"
                .Name = "TIFF"
                .OutputType = ChoiceOutputTypes.OutputTagAndData
            End With
            item.Choices.Add(coice)
            coice = New ChoiceItem
            With coice
                .Available = True
                .Schema = "PDF"
                .Name = "PDF"
                .OutputType = ChoiceOutputTypes.OutputTagAndData
            End With
            item.Choices.Add(coice)

            coice = New ChoiceItem
            With coice
                .Available = True
                .Schema = "Ntv"
                .Name = "Native"
                .OutputType = ChoiceOutputTypes.OutputTagAndData
            End With
            item.Choices.Add(coice)
            item.ItemType = ItemValueTypes.ChoiceType
            Return item
        End Function
        ''' <summary>
        ''' Create element which have true/fales choice to use preview screen or not.
        ''' </summary>
        Public Function CreatePreviewChoices() As SelectTypeItem
            Dim item As New SelectTypeItem()
            ' Index 1 picks the second choice from PreviewChoice, whose schema is "fals", so
            ' preview starts off.
            item.DefaultIndex = 1
            item.Choices = Me.PreviewChoice()
            item.ItemType = ItemValueTypes.ChoiceType
            Return item
        End Function
        Public Function CreateResolutionChoices() As SelectTypeItem
            Dim coice As ChoiceItem
            Dim item As New SelectTypeItem
            coice = New ChoiceItem
            With coice
                .Available = True
                ' Normal comes before Fine; setFixedElement sets DefaultIndex to 1, which selects
                ' Fine.
                .Schema = "Nrml"
                .Name = "Normal"
                .OutputType = ChoiceOutputTypes.OutputTagAndData
            End With
            item.Choices.Add(coice)
            coice = New ChoiceItem
            With coice
                .Available = True
                .Schema = "Fine"
                .Name = "Fine"
                .OutputType = ChoiceOutputTypes.OutputTagAndData
            End With
            item.Choices.Add(coice)
            item.ItemType = ItemValueTypes.ChoiceType
            Return item
        End Function

        Private Function createStringTypeItem() As StringTypeItem
            ' Each call returns a new item, so a caller's later MaxLength or MinLength change
            ' affects only its own item. The base limits are 0 to 32 characters with the alphabet
            ' keyboard, and the tag is always output.
            Dim str As StringTypeItem = New StringTypeItem()
            With str
                .ItemType = ItemValueTypes.StringType
                .Message = ""
                .MaxLength = 32
                .MinLength = 0
                .DisplayType = DisplayFormatTypes.DefaultFormat
                .KeyboardType = DRADEVIO.Framework.Devices.Panel.PanelKeyboardTypes.Alphabet
                .OutputType = StringOutputTypes.AlwaysOutputTag
            End With
            Return str
        End Function
        ''' <summary>
        ''' Return choice data which expresse delivery selection.
        ''' </summary>
        Public Function DeliveryChoices() As ChoiceItemList
            Dim coice As ChoiceItem
            Dim choices As New ChoiceItemList
            ' Four delivery options in fixed order, Normal, Secure, Certified and Secure
            ' Certified, written as Nrml, Scr, Crtf and SC; their names come from resources.
            coice = New ChoiceItem
            With coice
                .Available = True
                .Schema = "Nrml"
                .Name = resLoader.GetString(CreateChoicesResourceId("Delivery.Normal"))
                .OutputType = ChoiceOutputTypes.OutputTagAndData
            End With
            choices.Add(coice)
            coice = New ChoiceItem
            With coice
                .Available = True
                .Schema = "Scr"
                .Name = resLoader.GetString(CreateChoicesResourceId("Delivery.Secure"))
                .OutputType = ChoiceOutputTypes.OutputTagAndData
            End With
            choices.Add(coice)
            coice = New ChoiceItem
            With coice
                .Available = True
                .Schema = "Crtf"
                .Name = resLoader.GetString(CreateChoicesResourceId("Delivery.Certified"))
                .OutputType = ChoiceOutputTypes.OutputTagAndData
            End With
            choices.Add(coice)
            coice = New ChoiceItem
            With coice
                .Available = True
                .Schema = "SC"
                .Name = resLoader.GetString(CreateChoicesResourceId("Delivery.SecureCertified"))
                .OutputType = ChoiceOutputTypes.OutputTagAndData
            End With
            choices.Add(coice)
            Return choices
        End Function
        ''' <summary>
        ''' Create SetupChildScreen which include appilication extension item.
        ''' </summary>
        Public Function GetAllExtensionItemData() As Framework.Devices.Mosel.PanelApplications.SetupChildScreen
            ' Builds a new screen on every call. The order in which items are added matters,
            ' because the loop at the end gives the item at position i the resource strings
            ' numbered i.
            Dim screen As New SetupChildScreen
            Dim i As Integer = 0
            Dim item As New SetupItem
            '' ID
            With item
                .TagName = "ID"
                .Value = createStringTypeItem()
            End With
            ' Per-item length limits replace the default of 32 after creation; items with no such
            ' line, such as Name, Sub and DPW, keep 32.
            CType(item.Value, StringTypeItem).MaxLength = 21
            screen.Items.Add(item)
            '' Name
            item = New SetupItem
            With item
                .TagName = "Name"
                .Value = createStringTypeItem()
            End With
            screen.Items.Add(item)
            '' GFN
            item = New SetupItem
            With item
                .TagName = "GFN"
                .Value = createStringTypeItem()
            End With
            CType(item.Value, StringTypeItem).MaxLength = 31
            screen.Items.Add(item)
            '' GVN
            item = New SetupItem
            With item
                .TagName = "GVN"
                .Value = createStringTypeItem()
            End With
            CType(item.Value, StringTypeItem).MaxLength = 31
            screen.Items.Add(item)
            '' PFN
            item = New SetupItem
            With item
                .TagName = "PFN"
                .Value = createStringTypeItem()
            End With
            CType(item.Value, StringTypeItem).MaxLength = 31
            screen.Items.Add(item)
            '' PVN
            item = New SetupItem
            With item
                .TagName = "PVN"
                .Value = createStringTypeItem()
            End With
            CType(item.Value, StringTypeItem).MaxLength = 31
            screen.Items.Add(item)
            '' Password
            item = New SetupItem
            With item
                .TagName = "Pw"
                .Value = createStringTypeItem()
            End With
            CType(item.Value, StringTypeItem).MaxLength = 11
            screen.Items.Add(item)
            '' Authentication schma
            item = New SetupItem
            With item
                .TagName = "Auth"
                ' The choice items get the same message and button-name treatment as the string
                ' items in the final loop, because only their position decides which resources
                ' they receive.
                .Value = CreateAuthenticationChoices()
            End With
            screen.Items.Add(item)
            '' Delivery schma
            item = New SetupItem
            With item
                .TagName = "Dlvr"
                .Value = CreateDeliveryChoices()
            End With
            screen.Items.Add(item)
            '' Subject
            item = New SetupItem
            With item
                .TagName = "Sub"
                .Value = createStringTypeItem()
            End With
            screen.Items.Add(item)
            '' Delivery scheduled date & time
            item = New SetupItem
            With item
                .TagName = "DSDT"
                .Value = createDateTimeTypeItem()
            End With
            screen.Items.Add(item)
            '' Barcode1
            item = New SetupItem
            With item
                .TagName = "BC1"
                .Value = createStringTypeItem()
            End With
            CType(item.Value, StringTypeItem).MaxLength = 15
            screen.Items.Add(item)
            '' Barcode2
            item = New SetupItem
            With item
                .TagName = "BC2"
                .Value = createStringTypeItem()
            End With
            CType(item.Value, StringTypeItem).MaxLength = 15
            screen.Items.Add(item)
            '' Control Sheet
            item = New SetupItem
            With item
                .TagName = "CS"
                .Value = createStringTypeItem()
            End With
            CType(item.Value, StringTypeItem).MaxLength = 13
            screen.Items.Add(item)
            item = New SetupItem
            With item
                .TagName = "DPW"
                .Value = createStringTypeItem()
            End With
            screen.Items.Add(item)
            '' Preview screen
            item = New SetupItem
            With item
                .TagName = "HFP"
                .Value = CreatePreviewChoices()
            End With
            screen.Items.Add(item)
            ' Default value and message of all items
            Dim defaultMessages As ArrayList = getExtensionItemDefaultMessage()
            Dim defaultButtonNames As ArrayList = getExtensionItemDefaultButtonName()
            With screen
                For i = 0 To .Items.Count - 1
                    ' Example: GFN sits at index 2, so it takes its message from
                    ' "DRADEVIO.SetupTool.Device.Applications.Extension.DefaultMessage2" and its
                    ' button text from the key ending in DefaultButtonName2. Inserting or moving
                    ' an item shifts every later item onto different keys.
                    .Items.Item(i).Value.Message = CStr(defaultMessages.Item(i))
                    .Items.Item(i).Text = CStr(defaultButtonNames.Item(i))
                Next
            End With

            Return screen
        End Function

        Private Function getExtensionItemDefaultButtonName() As System.Collections.ArrayList
            Dim names As New ArrayList
            Dim i As Integer
            ' The index is appended with no separator, so i = 10 gives a key ending in
            ' "Extension.DefaultButtonName10".
            Dim keyBase As String = RESOUCE_ID_ITEM_HEADER & "." & EXTENSION_ITEM_DEFAULT_BUTTONNAME

            ' Reads positions 0 through EXTENSION_ITEM_COUNT - 1, one lookup per position.
            For i = 0 To EXTENSION_ITEM_COUNT - 1
                names.Add(resLoader.GetString(keyBase & i.ToString))
            Next

            Return names
        End Function

        Private Function getExtensionItemDefaultMessage() As System.Collections.ArrayList
            Dim msgs As New ArrayList
            Dim i As Integer
            ' Built like the button-name key, with the index appended directly.
            Dim keyBase As String = RESOUCE_ID_ITEM_HEADER & "." & EXTENSION_ITEM_DEFAULT_MESSAGE

            For i = 0 To EXTENSION_ITEM_COUNT - 1
                msgs.Add(resLoader.GetString(keyBase & i.ToString))
            Next

            Return msgs
        End Function
        ''' <summary>
        ''' Private, so instances come only from CreatInstance.
        ''' </summary>
        Private Sub New(ByVal resMan As Framework.Utilities.ResourceManagerWrapper)
            resLoader = resMan
        End Sub
        ''' <summary>
        ''' Return choice data which expresse preview screen available.
        ''' </summary>
        Public Function PreviewChoice() As ChoiceItemList
            Dim coice As ChoiceItem
            Dim choices As New ChoiceItemList
            coice = New ChoiceItem
            With coice
                .Available = True
                ' Schema codes "true" and "fals" are written out; CreatePreviewChoices sets its
                ' default to the second.
                .Schema = "true"
                .Name = resLoader.GetString(CreateChoicesResourceId("Preview.True"))
                .OutputType = ChoiceOutputTypes.OutputTagAndData
            End With
            choices.Add(coice)
            coice = New ChoiceItem
            With coice
                .Available = True
                .Schema = "fals"
                .Name = resLoader.GetString(CreateChoicesResourceId("Preview.False"))
                .OutputType = ChoiceOutputTypes.OutputTagAndData
            End With
            choices.Add(coice)
            Return choices
        End Function
        ''' <summary>
        ''' Set fixed element which is comman element of rightfax application.
        ''' </summary>
        ''' <param name="app">application whose first screen receives the fixed elements</param>
        Public Sub setFixedElement(ByVal app As ApplicationInformation)
            Dim i As Integer
            Dim item As SetupItem
            Dim list As New SetupItemList
            ' app.PanelFirstScreen must already hold a SetupChildScreen; otherwise the cast or the
            ' later use of screen.Items fails.
            Dim screen As SetupChildScreen = CType(app.PanelFirstScreen, SetupChildScreen)

            item = New SetupItem
            With item
                ' The five fixed items are enabled but hidden, and their labels come from fixed
                ' resource keys.
                .Enabled = True
                .TagName = "Vndr"
                .OperationType = SetupItemOperationType.HideItem
                .Value = createStringTypeItem()
                .Text = resLoader.GetString("DRADEVIO.SetupTool.Device.Applications.Vender")
            End With
            ' MinLength 1 makes the value required, unlike the 0 set by createStringTypeItem; the
            ' model and version items follow the same rule.
            CType(item.Value, StringTypeItem).MinLength = 1
            list.Add(item)
            item = New SetupItem
            With item
                .Enabled = True
                .TagName = "Mdl"
                .OperationType = SetupItemOperationType.HideItem
                .Value = createStringTypeItem()
                .Text = resLoader.GetString("DRADEVIO.SetupTool.Device.Applications.Model")
            End With
            CType(item.Value, StringTypeItem).MinLength = 1
            list.Add(item)
            item = New SetupItem
            With item
                .Enabled = True
                .TagName = "Ver"
                .OperationType = SetupItemOperationType.HideItem
                .Value = createStringTypeItem()
                .Text = resLoader.GetString("DRADEVIO.SetupTool.Device.Applications.Version")
            End With
            CType(item.Value, StringTypeItem).MinLength = 1
            list.Add(item)
            item = New SetupItem
            With item
                .Enabled = True
                .TagName = "Rez"
                .OperationType = SetupItemOperationType.HideItem
                .Value = CreateResolutionChoices()
                .Text = resLoader.GetString("DRADEVIO.SetupTool.Device.Applications.Resolution")
            End With
            ' Index 1 selects Fine from the Normal/Fine list.
            CType(item.Value, SelectTypeItem).DefaultIndex = 1
            list.Add(item)
            item = New SetupItem
            With item
                .Enabled = True
                .TagName = "Frmt"
                .OperationType = SetupItemOperationType.HideItem
                .Value = CreateFormatChoices()
                .Text = resLoader.GetString("DRADEVIO.SetupTool.Device.Applications.Format")
            End With
            ' The integer value of FileTypeItemHidden becomes the index into the TIFF/PDF/Native
            ' list, so the format default follows the application's hidden file type.
            CType(item.Value, SelectTypeItem).DefaultIndex = CInt(app.FileTypeItemHidden)
            list.Add(item)
            ' Existing items are cloned after the fixed five, so the fixed items always come
            ' first. Calling this twice on the same application adds a second set of five.
            For i = 0 To screen.Items.Count - 1
                list.Add(screen.Items.Item(i).Clone)
            Next
            ' Replaces the screen's item list instead of adding to it, so the screen no longer
            ' refers to its original item objects.
            screen.Items = list
        End Sub
#End Region
    End Class

End Namespace
