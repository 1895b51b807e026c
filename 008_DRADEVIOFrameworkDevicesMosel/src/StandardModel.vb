' Drives a multifunction device through the OpenApi SDK: ConnectDevice and doLogin open the
' session, and the panel callbacks turn SDK requests for login, logout, address lists and address
' screens into application events. endLink detaches those callbacks before ending the panel link.
' Most of the code translates the application's panel model into SDK structures:
' setFirstScreenToSdk builds the first setup screen from enabled items followed by notification
' items, and setRootScreenToSdk fills the root or child address screen. Each setup item carries
' string, select, date and number sections, so the section in use is filled from data and the
' other three get dummy values. Results are logged through logWriter with localized text chosen by
' errorMessage.
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications.RightFaxNotification
Imports DRADEVIO.Framework.Devices.Mosel.PanelShared

Partial Public Class StandardModel
    Inherits DeviceBaseInformation

    ''' <summary>
    ''' SDK instance declared WithEvents; every device call in this class goes through it, and
    ''' endLink removes its four panel callbacks.
    ''' </summary>
    Private WithEvents sdk As OpenApiSDKv3.Outer.OpenApiSDKv3
    Private loginEventTimer As Timers.Timer
    Private logoutEventTimer As Timers.Timer
#Region "constant value"
    ''' <summary>
    ''' Target of every logWriter call, which passes the device address and trimmed registered name
    ''' with each message.
    ''' </summary>
    Dim logger As Logger.ILogger
    ''' <summary>
    ''' Supplies the choice lists handed out by this class and builds the resource ids for the
    ''' notification timing choice names.
    ''' </summary>
    Dim factory As PanelApplications.Factory.ElementFactory

    '//SRM SCAN SETTING(NR/AW)+NOTIFICATION SCAN SETTING
    Friend Const NOTIFY_QUEUE_EVENT As String = "NQE"
    ''' <summary>
    ''' Each short code in this group is written to a setup item's ThisSchema, while its _NAME
    ''' partner is appended to the notification button resource path to fetch that item's title.
    ''' </summary>
    Friend Const NOTIFY_QUEUE_EVENT_NAME As String = "NotifyQueueEvent"
    Friend Const NOTIFY_QUEUE As String = "NQ"
    Friend Const NOTIFY_QUEUE_NAME As String = "NotifyQueue"
    Friend Const NOTIFY_PRINT_EVENT As String = "NPE"
    Friend Const NOTIFY_PRINT_EVENT_NAME As String = "NotifyPrintEvent"
    Friend Const NOTIFY_PRINT As String = "NP"
    Friend Const NOTIFY_PRINT_NAME As String = "NotifyPrint"
    Friend Const NOTIFY_EMAIL_EVENT As String = "NEE"
    Friend Const NOTIFY_EMAIL_EVENT_NAME As String = "NotifyEmailEvent"
    Friend Const NOTIFY_EMAIL As String = "NE"
    Friend Const NOTIFY_EMAIL_NAME As String = "NotifyEmail"
    Friend Const NOTIFY_FILE As String = "NF"
    Friend Const NOTIFY_FILE_NAME As String = "NotifyFile"
    Friend Const NOTIFY_FILE_EVENT As String = "NFE"
    Friend Const NOTIFY_FILE_EVENT_NAME As String = "NotifyFileEvent"

    ''' <summary>
    ''' The four timing choices offered by setNotificationEvents; each short code becomes a choice
    ''' Schema, and each name is turned into a resource id by the factory.
    ''' </summary>
    Private Const NOTIFY_EVENTS_NEVER As String = "Nvr"
    Private Const NOTIFY_EVENTS_NEVER_NAME As String = "Notify.Never"
    Private Const NOTIFY_EVENTS_ERROR As String = "Er"
    Private Const NOTIFY_EVENTS_ERROR_NAME As String = "Notify.Error"
    Private Const NOTIFY_EVENTS_SUCCESS As String = "Scs"
    Private Const NOTIFY_EVENTS_SUCCESS_NAME As String = "Notify.Success"
    Private Const NOTIFY_EVENTS_ALWAYS As String = "Alwy"
    Private Const NOTIFY_EVENTS_ALWAYS_NAME As String = "Notify.Always"

    ''' <summary>
    ''' The log header ends with a dot so a key can be appended directly; the item header does not,
    ''' so getNotifyItemButtonNameResourcePath inserts one.
    ''' </summary>
    Private Const RESOUCE_ID_LOG_HEADER As String = "DRADEVIO.SetupTool.Devices.Message.Log."
    Private Const RESOUCE_ID_ITEM_HEADER As String = "DRADEVIO.SetupTool.Device.Applications"
    '埋め込みアプリアイコン名称用
    Private Const EXTENSION_ITEM_DEFAULT_BUTTONNAME As String = "Extension.DefaultButtonName"
#End Region
    ''' <summary>
    ''' Hands back the factory's list as it is.
    ''' </summary>
    Friend Function authenticationChoices() As PanelApplications.ChoiceItemList
        Return factory.AuthenticationChoices()
    End Function

    Public Sub ConnectDevice()
        Dim ConnectInf As OpenApiSDKv3.Outer.Struct.cConnectionInf
        Dim ConnectOPData As OpenApiSDKv3.Outer.Struct.cConnectOPData
        Dim errCode As Integer = -1
        Dim ret As Integer = 0

        ' The address comes from Id, and the credentials and timeout come from its OpenApi
        ' settings.
        ConnectInf.IPAddress = Id.IpAddress
        ConnectInf.ComInf.UserName = Id.OpenApiSetting.Account
        ConnectInf.ComInf.Password = Id.OpenApiSetting.Password
        ConnectInf.ComInf.TimeOut = Id.OpenApiSetting.TimeOut
        ret = sdk.Connect(ConnectInf, ConnectOPData, errCode)
        ' Connect signals failure with 0, while Login, DisConnect and Logout return a Boolean; on
        ' failure the localized error text is logged and the code is passed to errorHandler.
        If ret = 0 Then
            logWriter("Failed.Connect", errorMessage(errCode))
            errorHandler(errCode)
        Else
            logWriter("Success.Connect")
        End If
    End Sub
    ''' <summary>
    ''' The necessary form of the root screen.
    ''' </summary>
    Private Function createDummyRootScreen() As OpenApiSDKv3.Outer.Struct.cAppAddrRoot
        ' Builds a one-entry placeholder so that CategoryNum 1 matches the single screen in
        ' AppAddrScrn; setRootScreenToSdk uses it whenever the real data is not a root screen.
        Dim appAddrRoot As OpenApiSDKv3.Outer.Struct.cAppAddrRoot
        Dim appAddrScrn(0) As OpenApiSDKv3.Outer.Struct.cAppAddrScrn

        Dim iCount As Integer = 0
        appAddrScrn(iCount).ButtonName = "dummy"
        appAddrScrn(iCount).Index = 1
        appAddrRoot.CategoryNum = 1
        appAddrRoot.RootTitle = "dummy"
        appAddrRoot.AppAddrScrn = appAddrScrn
        Return appAddrRoot
    End Function

    ''' <summary>
    ''' The necessary form of the child screen.
    ''' </summary>
    Private Function createDummyChildScreen() As OpenApiSDKv3.Outer.Struct.cAppAddrScrn
        ' Placeholder child button, used when the real data is a root screen or neither screen
        ' type.
        Dim addrScrn As OpenApiSDKv3.Outer.Struct.cAppAddrScrn
        addrScrn.ButtonName = "dummy"
        addrScrn.Index = 1

        Return addrScrn
    End Function

    ''' <summary>
    ''' Fills the string section of setItem. With isDummy the default, the length range 0 to 16 and
    ''' the message are placeholders, but show type, invalid condition, output type and keyboard
    ''' type are still read from strData, so callers pass a freshly created StringTypeItem in that
    ''' case.
    ''' </summary>
    Private Sub createStringItem(ByRef setItem As OpenApiSDKv3.Outer.Struct.cSetupItem, ByVal strData As StringTypeItem, ByVal isDummy As Boolean)
        If isDummy Then
            setItem.StringInfo.Default = "dummy"
            setItem.StringInfo.MaximumLength = 16
            setItem.StringInfo.MinimumLength = 0
            setItem.StringInfo.Message = "dummy"
        Else
            setItem.StringInfo.Default = strData.DefaultValue
            setItem.StringInfo.MaximumLength = strData.MaxLength
            setItem.StringInfo.MinimumLength = strData.MinLength
            setItem.StringInfo.Message = strData.Message

        End If
        setItem.StringInfo.ShowType = strData.DisplayType
        setItem.StringInfo.InvalidCondition = strData.OutputType
        setItem.StringInfo.OutputType = strData.OutputFormat
        setItem.StringInfo.KeyboardType = strData.KeyboardType

    End Sub
    ''' <summary>
    ''' Fills the select section. The real path sizes the Selection array to the available choices
    ''' only and points the default at its position in that compacted list; the dummy path builds
    ''' placeholder entries.
    ''' </summary>
    Private Sub createSelectItem(ByRef setItem As OpenApiSDKv3.Outer.Struct.cSetupItem, ByVal selectData As SelectTypeItem, ByVal isDummy As Boolean)
        Dim cnt As Integer = 0
        If isDummy Then
            ' Dummy mode appends an empty choice to selectData.Choices itself, so the passed item
            ' is changed; the array is then sized to the list including that added choice, while
            ' SelectionNum stays 1.
            Dim defItem As New PanelApplications.ChoiceItem
            selectData.Choices.Add(defItem)
            Dim setSelectItem(selectData.Choices.Count - 1) As OpenApiSDKv3.Outer.Struct.cSelection
            setItem.SelectInfo.Default = 1
            setItem.SelectInfo.SelectionNum = 1
            setItem.SelectInfo.Message = "dummy"
            setItem.SelectInfo.InvalidCondition = OpenApiSDKv3.Outer.Struct.eSelectInfoInvalidCondition.SELECTINFOINVALIDCONDITION_STRINGTOSPACE
            setItem.SelectInfo.Selection = setSelectItem
            For cnt = 0 To selectData.Choices.Count - 1
                setItem.SelectInfo.Selection(cnt).Index = cnt + 1
                setItem.SelectInfo.Selection(cnt).Name = "dummy"
                setItem.SelectInfo.Selection(cnt).Schema = "dumm"
            Next
        Else
            Dim selCnt As Integer = selectedChoiceCount(selectData)
            ' When no choice is available, selCnt is 0 and this declares an empty array, since an
            ' upper bound of -1 gives zero elements.
            Dim setSelectItem(selCnt - 1) As OpenApiSDKv3.Outer.Struct.cSelection
            ' Must be the compacted position, because setAvailableChoice renumbers entries from 1
            ' in the order of available choices.
            setItem.SelectInfo.Default = getSelectItemDefaultIndex(selectData)
            setItem.SelectInfo.SelectionNum = selCnt
            setItem.SelectInfo.Message = selectData.Message
            setItem.SelectInfo.Selection = setSelectItem
            setItem.SelectInfo.InvalidCondition = OpenApiSDKv3.Outer.Struct.eSelectInfoInvalidCondition.SELECTINFOINVALIDCONDITION_STRINGTOSPACE

            setAvailableChoice(setItem, selectData)
        End If
    End Sub
    ''' <summary>
    ''' Fills the date-time section; only the message depends on isDummy, so the display type and
    ''' the default setting still come from dateData.
    ''' </summary>
    Private Sub createDateItem(ByRef setItem As OpenApiSDKv3.Outer.Struct.cSetupItem, ByVal dateData As DateTimeTypeItem, ByVal isDummy As Boolean)

        If isDummy Then
            setItem.DateTimeInfo.Message = "dummy"
        Else
            setItem.DateTimeInfo.Message = dateData.Message
        End If

        ' A display type outside the three listed leaves Type at whatever value setItem already
        ' held.
        Select Case dateData.DisplayType

            Case PanelApplications.DateTimeDisplayFormatTypes.DisplayDateAndTime
                setItem.DateTimeInfo.Type = OpenApiSDKv3.Outer.Struct.eDateTimeInfoType.DATETIMEINFOTYPE_DATEANDTIME
            Case PanelApplications.DateTimeDisplayFormatTypes.DisplayDateOnly
                setItem.DateTimeInfo.Type = OpenApiSDKv3.Outer.Struct.eDateTimeInfoType.DATETIMEINFOTYPE_DATE
            Case PanelApplications.DateTimeDisplayFormatTypes.DisplayTimeOnly
                setItem.DateTimeInfo.Type = OpenApiSDKv3.Outer.Struct.eDateTimeInfoType.DATETIMEINFOTYPE_TIME
        End Select

        setItem.DateTimeInfo.InvalidCondition = OpenApiSDKv3.Outer.Struct.eDateTimeInfoInvalidCondition.DATETIMEINFOINVALIDCONDITION_STRINGTOSPACE

        ' Either the device's current date and time is shown as the default, or the default is
        ' left undefined.
        If dateData.DefaultDisplayDeviceTime Then
            setItem.DateTimeInfo.Default = OpenApiSDKv3.Outer.Struct.eDateTimeInfoDefault.DATETIMEINFODEFAULT_DATETIMEDEVICEVALUE
        Else
            setItem.DateTimeInfo.Default = OpenApiSDKv3.Outer.Struct.eDateTimeInfoDefault.DATETIMEINFODEFAULT_UNDEFINED
        End If

    End Sub
    ''' <summary>
    ''' Fills the numeric section in the same way as createStringItem: the dummy path fixes default
    ''' 1 in the range 1 to 10 with invalid value 0, while show type, invalid condition and output
    ''' type are always taken from numData.
    ''' </summary>
    Private Sub createNumberItem(ByRef setitem As OpenApiSDKv3.Outer.Struct.cSetupItem, ByVal numData As NumberTypeItem, ByVal isDummy As Boolean)

        If isDummy Then
            setitem.NumericInfo.Default = 1
            setitem.NumericInfo.MaximumNum = 10
            setitem.NumericInfo.MinimumNum = 1
            setitem.NumericInfo.InvalidValue = 0
            setitem.NumericInfo.Message = "dummy"
        Else
            setitem.NumericInfo.Default = numData.DefaultValue
            setitem.NumericInfo.MaximumNum = numData.MaxValue
            setitem.NumericInfo.MinimumNum = numData.MinValue
            setitem.NumericInfo.Message = numData.Message
            setitem.NumericInfo.InvalidValue = numData.InvalidValue
        End If
        setitem.NumericInfo.ShowType = numData.DisplayType
        setitem.NumericInfo.InvalidCondition = numData.OutputType
        setitem.NumericInfo.OutputType = numData.OutputFormat
    End Sub


    ''' <summary>
    ''' Ends the SDK connection and logs the result; on failure errorHandler receives the code as it
    ''' stands after the SDK call.
    ''' </summary>
    Public Sub disconnectDevice(ByVal errCode As Integer)

        Dim ret As Boolean
        ret = sdk.DisConnect(errCode)
        If ret = False Then
            logWriter("Failed.Disconnect", errorMessage(errCode))
            errorHandler(errCode)
        Else
            logWriter("Success.Disconnect")
        End If

    End Sub

    ''' <summary>
    ''' Logs in as a general user with the operator's user type and password; the outcome is logged,
    ''' and a failure code goes to errorHandler.
    ''' </summary>
    Protected Overrides Sub doLogin(ByVal ope As [Operator])
        Dim errCode As Integer = 0
        Dim opData As OpenApiSDKv3.Outer.Struct.cLoginOPData
        Dim loginInf As OpenApiSDKv3.Outer.Struct.cLoginInf
        Dim ret As Boolean = False

        loginInf.LoginType = OpenApiSDKv3.Outer.Struct.eLoginType.LOGINTYPE_GENERAL
        loginInf.LoginAuthInf.UserEnable = True
        loginInf.LoginAuthInf.User.UserType = ope.UserType
        loginInf.LoginAuthInf.User.Password = ope.Password

        ret = sdk.Login(loginInf, opData, errCode)

        If ret = False Then
            logWriter("Failed.Login", errorMessage(errCode))
            errorHandler(errCode)
        Else
            logWriter("Success.Login")
        End If
    End Sub

    ''' <summary>
    ''' The dialogtype argument is not consulted: every request yields a new panel link setup dialog
    ''' bound to this device.
    ''' </summary>
    Protected Overrides Function doGetDialog(ByVal dialogtype As SetupDialogs.SettingDialogTypes) As SetupDialogs.SettingDialogBase
        Dim dialog As Mosel.PanelLinkApplications.SetupDialog
        dialog = New Mosel.PanelLinkApplications.SetupDialog
        dialog.TargetDevice = Me
        Return dialog
    End Function

    ''' <summary>
    ''' Called by the SDK when the panel asks to disconnect. The login ticket arrives as a string
    ''' and is converted with CInt, which throws if it is not numeric. Each job still left is copied
    ''' into a ScanJob before the logout request is raised to the application.
    ''' </summary>
    Private Function devPanelDisconnectRequest(ByVal sender As Object, ByVal e As OpenApiSDKv3.Outer.Struct.cEventArgs_DevPanel_RequestDisconnect) As Integer

        Dim ret As OpenApiSDKv3.Outer.Struct.eComErrorCode
        Dim iCnt As Integer = 0
        Dim appArgs As New PanelLinkApplications.ApplicationLogoutRequestEventArgs
        Dim jobList As New PanelLinkApplications.ScanJobList
        With appArgs
            .ticket = CInt(e.loginTicket)
            ' LeftJob.Num drives the loop, so AppScanJob must hold at least that many entries;
            ' with Num 0 the request is raised with an empty list.
            For iCnt = 0 To e.LeftJob.Num - 1
                Dim job As New PanelLinkApplications.ScanJob
                With job
                    .JobId = e.LeftJob.AppScanJob(iCnt).JobID
                    .AddresseeId = e.LeftJob.AppScanJob(iCnt).Index
                    .AddresseeName = e.LeftJob.AppScanJob(iCnt).Name
                End With
                jobList.Add(job)
            Next
            .job = jobList
        End With
        raiseAppLogoutRequest(Me, appArgs)
        Return ret
    End Function
    ''' <summary>
    ''' Called by the SDK when the panel asks to log in: the entered id, password and application
    ''' index are raised as a login request, and the ticket the handler sets is written back to the
    ''' SDK event as a string.
    ''' </summary>
    Private Function devPanelConnectRequest(ByVal sender As Object, ByVal e As OpenApiSDKv3.Outer.Struct.cEventArgs_DevPanel_RequestConnect) As Integer
        Dim ret As OpenApiSDKv3.Outer.Struct.eComErrorCode
        Dim args As New PanelLinkApplications.ApplicationLoginRequestEventArgs
        With args
            .id = e.ID
            .pass = e.Password
            .appIndex = e.Index
        End With
        raiseAppLoginRepuest(Me, args)
        ' LoginTicket is read after raiseAppLoginRepuest returns, so only a value set during that
        ' call reaches the panel.
        e.loginTicket = args.LoginTicket.ToString()
        Return ret
    End Function

    ''' <summary>
    ''' Serves one page of addresses: the ticket, screen index and begin and end positions are
    ''' raised to the application, then the returned list is copied into the cells the SDK supplied.
    ''' </summary>
    Private Function devPanelAddrRequest(ByVal sender As Object, ByVal e As OpenApiSDKv3.Outer.Struct.cEventArgs_DevPanel_RequestAddrList) As Integer

        Dim ret As OpenApiSDKv3.Outer.Struct.eComErrorCode
        Dim cnt As Integer = 0
        Dim args As New PanelLinkApplications.AddresseeRequestedEventArgs

        With args
            .ticket = CInt(e.loginTicket)
            .scrnIndex = e.AddrScrnIndex
            .beginNum = e.begin
            .endNum = e.end
        End With

        raiseAddreRequested(Me, args)

        ' AddressNum from the SDK sets the count, so RequestList must have at least that many
        ' entries. Each entry's fax and scan settings are converted, and a file format other than
        ' highly compressed PDF or TIFF throws ParametarSettingException out of this handler.
        For cnt = 0 To e.AddrLst.AddressNum - 1
            With e.AddrLst.AddressCell(cnt)
                .Identify = args.RequestList(cnt).Id
                .Name = args.RequestList(cnt).Name
                .Setup = args.RequestList(cnt).HasOwnScanSetting
                .FaxSetup = setFaxInfoToSdk(args.RequestList(cnt).FaxSetting)
                .ScanSetup = setScanInfoToSdk(args.RequestList(cnt).ScanSetting)
            End With
        Next
        Return ret
    End Function

    ''' <summary>
    ''' Forwards the index, ticket and SDK error code of an address setup screen request to the
    ''' application; nothing is written back to e here.
    ''' </summary>
    Private Function devPanelAddSetUpRootRequest(ByVal sender As Object, ByVal e As OpenApiSDKv3.Outer.Struct.cEventArgs_DevPanel_AddrSetupScrn) As Integer
        Dim ret As OpenApiSDKv3.Outer.Struct.eComErrorCode
        Dim cnt As Integer = 0
        Dim args As New PanelLinkApplications.ApplicationAddressScreenRequestEventArgs

        With args
            .index = e.Index
            .ticket = CInt(e.loginTicket)
            .retCode = e.errcode
        End With

        raiseAppAddrScreenRequest(Me, args)

        Return ret
    End Function

    ''' <summary>
    ''' Detaches the four panel callbacks before DevPanel_End so the SDK events no longer reach
    ''' these handlers, then passes the resulting code to errorHandler whether or not the call
    ''' failed.
    ''' </summary>
    Protected Overrides Sub endLink(ByVal ope As [Operator], ByVal linkInfo As PanelLink.PanelLinkInformationBase)

        RemoveHandler sdk.PanelDisconnectCallback, AddressOf devPanelDisconnectRequest
        RemoveHandler sdk.PanelConnectCallback, AddressOf devPanelConnectRequest
        RemoveHandler sdk.PanelAddrCallback, AddressOf devPanelAddrRequest
        RemoveHandler sdk.PanelAddSetUpScnCallback, AddressOf devPanelAddSetUpRootRequest

        Dim errCode As Integer = 0
        sdk.DevPanel_End(errCode)
        errorHandler(errCode)
    End Sub

    ''' <summary>
    ''' Obtains the setting data from the MFP.
    ''' </summary>
    Public Overrides Function GetAbility(ByVal ope As [Operator], ByVal whileLogin As Boolean) As Ability.AbilityInformationBase

        ' When the caller is not already logged in, a connection and a login are made first; with
        ' whileLogin True the existing session is used.
        If whileLogin = False Then
            ConnectDevice()
            loginDevice(ope)
        End If
        Dim configData As OpenApiSDKv3.Outer.Struct.cAbbrConfiguration
        configData = New OpenApiSDKv3.Outer.Struct.cAbbrConfiguration
        Dim result As Ability.AbilityInformationBase
        Return result
    End Function



    ''' <summary>
    ''' Each call returns a new editor tied to this device and the given operator.
    ''' </summary>
    Protected Overrides Function getAppEditor(ByVal ope As [Operator]) As PanelCustomize.ApplicationEditorBase
        Dim editor As New PanelApplications.ApplicationEditor()
        editor.TargetDevice = Me
        editor.Operation = ope
        Return editor

    End Function

    Protected Overrides Function getMonitor() As DeviceLifeMonitorBase
        Dim monitor As New DeviceLifeMonitor
        Return monitor
    End Function

    Protected Overrides Function getConfig(ByVal ope As [Operator], ByVal param As ConfigParameterBase) As IConfiguration
        Dim result As IConfiguration
        ' Only PanelApplicationInformation builds a configuration, with a fixed button name, a fax
        ' delivery default and fixed registration limits.
        Select Case param.ConfigType

            Case ConfigurationTypes.PanelApplicationInformation

                Dim appConfig As New Mosel.PanelShared.PanelApplicationConfiguration
                With appConfig
                    .ButtonName = "Button"
                    .DefaultFaxSetting = PanelShared.DefaultFaxSetting.FaxSetupDelivery
                    .RegistInformation.entMax = 100
                    .RegistInformation.entCont = 10
                    .RegistInformation.statAppMax = 5
                    .RegistInformation.statAppCont = 2
                    .RegistInformation.dynaAppMax = 2
                    .RegistInformation.dynaAppCont = 6
                End With
                Return appConfig
        End Select
        Return result
    End Function
    ''' <summary>
    ''' The resource ID used for multilingual support of a button name of a notification scan setting item. (埋め込みです)
    ''' </summary>
    Private Function getNotifyItemButtonNameResourcePath() As String
        ' RESOUCE_ID_ITEM_HEADER has no trailing dot, so one is inserted here; callers then append
        ' another dot and a _NAME constant.
        Return RESOUCE_ID_ITEM_HEADER & "." & EXTENSION_ITEM_DEFAULT_BUTTONNAME
    End Function
    ''' <summary>
    ''' Returns the index of the default value in a list where unavailable items are omitted.
    ''' </summary>
    Private Function getSelectItemDefaultIndex(ByVal selectData As SelectTypeItem) As Integer
        ' Starts at Nothing, which is 0 for an Integer, and stays so when the default choice is
        ' unavailable or DefaultIndex lies outside the list.
        getSelectItemDefaultIndex = Nothing
        Dim i As Integer = 0
        Dim j As Integer = 0
        ' DefaultIndex is 1-based over all choices, while j counts only available ones. With
        ' availability True, False, True and DefaultIndex 3, j reaches 2 at i = 2, and 2 is
        ' returned.
        For i = 0 To selectData.Choices.Count - 1
            If selectData.Choices(i).Available = True Then
                j = j + 1
                If i = selectData.DefaultIndex - 1 Then
                    Return j
                End If
            End If
        Next i

    End Function
    ''' <summary>
    ''' Logs out of the SDK session and logs the result; failure codes go to errorHandler.
    ''' </summary>
    Public Sub logoutDevice(ByVal errCode As Integer)

        Dim ret As Boolean
        ret = sdk.Logout(errCode)
        If ret = False Then
            logWriter("Failed.Logout", errorMessage(errCode))
            errorHandler(errCode)
        Else
            logWriter("Success.Logout")
        End If
    End Sub
    ''' <summary>
    ''' Counts the available choices; this number sizes the Selection array that setAvailableChoice
    ''' fills.
    ''' </summary>
    Private Function selectedChoiceCount(ByVal selectData As SelectTypeItem) As Integer
        Dim i As Integer = 0
        Dim count As Integer = 0
        For i = 0 To selectData.Choices.Count - 1
            If selectData.Choices(i).Available Then
                count = count + 1
            End If
        Next
        Return count
    End Function
    ''' <summary>
    ''' Copies only available choices, packing them from slot 0 and numbering them from 1. With A
    ''' available, B not and C available, A becomes index 1 and C index 2, matching
    ''' selectedChoiceCount and getSelectItemDefaultIndex.
    ''' </summary>
    Private Sub setAvailableChoice(ByRef setItem As OpenApiSDKv3.Outer.Struct.cSetupItem, ByVal selectData As SelectTypeItem)
        Dim i As Integer = 0
        Dim availCount As Integer = 0
        For i = 0 To selectData.Choices.Count - 1

            If selectData.Choices(i).Available Then
                setItem.SelectInfo.Selection(availCount).Index = availCount + 1
                setItem.SelectInfo.Selection(availCount).Name = selectData.Choices(i).Name
                setItem.SelectInfo.Selection(availCount).Schema = selectData.Choices(i).Schema
                setItem.SelectInfo.Selection(availCount).ValidItem = selectData.Choices(i).OutputType
                availCount = availCount + 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Public entry point that passes the result object and the code straight to setErrInfo.
    ''' </summary>
    Public Sub SetErrorInformation(ByVal ret As OpenApiPh3ResultBase, ByVal errCode As Integer)
        setErrInfo(ret, errCode)
    End Sub
    ''' <summary>
    ''' Copies the file format settings; fax resolution is always enabled with the fixed value 2,
    ''' whatever the input holds.
    ''' </summary>
    Friend Function setFaxInfoToSdk(ByVal getData As FaxSetupInformation) As OpenApiSDKv3.Outer.Struct.cFaxSetup
        Dim setData As OpenApiSDKv3.Outer.Struct.cFaxSetup
        With getData
            setData.FileFormEnable = .FileFormatEnabled
            setData.FileForm = setFileFormatToSdk(.FileFormat)
            setData.ResolutionFaxEnable = True
            setData.ResolutionFax = 2
        End With
        Return setData
    End Function
    ''' <summary>
    ''' Only highly compressed PDF and TIFF map to SDK file forms; any other format throws
    ''' ParametarSettingException, which propagates out of both the fax and the scan conversion.
    ''' </summary>
    Private Function setFileFormatToSdk(ByVal format As ScanSetting.FileFormatTypes) As Long
        Select Case format
            Case ScanSetting.FileFormatTypes.HighlyCompressedPdf
                Return OpenApiSDKv3.Outer.Struct.eFileFormType.FILEFORMTYPE_PDFH
            Case ScanSetting.FileFormatTypes.Tiff
                Return OpenApiSDKv3.Outer.Struct.eFileFormType.FILEFORMTYPE_TIFF
            Case Else
                Throw New PanelLinkApplications.ParametarSettingException
        End Select

    End Function
    ''' <summary>
    ''' Builds the first setup screen: enabled screen items come first in their list order, and
    ''' enabled notifications follow, so the array length must be counted before anything is
    ''' written.
    ''' </summary>
    Friend Sub setFirstScreenToSdk(ByRef sdkData As OpenApiSDKv3.Outer.Struct.cDevPanelSetAppScreenIPData, ByVal appData As ApplicationInformation)
        Dim firstScrn As SetupChildScreen
        firstScrn = appData.PanelFirstScreen
        Dim src As Integer = 0
        Dim dest As Integer = 0
        Dim itemCount As Integer = 0
        Dim singleItemCnt As Integer = 0
        Dim doubleItemCnt As Integer = 0
        ' Print and email notifications each take two slots, an event dropdown plus a value field;
        ' any other enabled notification takes one slot.
        For src = 0 To appData.RightFaxNotifications.Count - 1
            If appData.RightFaxNotifications(src).Enabled Then
                If TypeOf appData.RightFaxNotifications(src) Is PrintNotification Then
                    doubleItemCnt = doubleItemCnt + 2
                ElseIf TypeOf appData.RightFaxNotifications(src) Is EmailNotification Then
                    doubleItemCnt = doubleItemCnt + 2
                Else
                    doubleItemCnt = doubleItemCnt + 1
                End If
            End If
        Next
        ' EnableCount must equal the number of items with Enabled set, or the slots will not line
        ' up with dest. With 3 enabled items, one print notification and one file notification,
        ' this gives 3 + 2 + 1 = 6 slots.
        itemCount = firstScrn.Items.EnableCount + doubleItemCnt
        Dim item(itemCount - 1) As OpenApiSDKv3.Outer.Struct.cSetupItem
        Dim scrn As OpenApiSDKv3.Outer.Struct.cSetupScrn
        scrn.ItemNum = itemCount
        scrn.SetUpItem = item

        ' dest advances only for enabled items, so the Index values run 1, 2, 3 without gaps.
        For src = 0 To firstScrn.Items.Count - 1
            If firstScrn.Items(src).Enabled Then
                ' An item type outside the four listed leaves its slot as a default structure, but
                ' title, index, schema and show are still set.
                Select Case firstScrn.Items(src).Value.ItemType
                    Case ItemValueTypes.StringType
                        scrn.SetUpItem(dest) = setStringItemToSdk(firstScrn.Items(src))

                    Case ItemValueTypes.NumberType
                        scrn.SetUpItem(dest) = setNumberItemToSdk(firstScrn.Items(src))

                    Case ItemValueTypes.DateTimeType
                        scrn.SetUpItem(dest) = setDateTimeItemToSdk(firstScrn.Items(src))

                    Case ItemValueTypes.ChoiceType
                        scrn.SetUpItem(dest) = setSelectItemToSdk(firstScrn.Items(src))
                End Select
                scrn.SetUpItem(dest).Title = firstScrn.Items(src).Text
                scrn.SetUpItem(dest).Index = dest + 1
                scrn.SetUpItem(dest).ThisSchema = firstScrn.Items(src).TagName
                scrn.SetUpItem(dest).Show = firstScrn.Items(src).OperationType
                dest = dest + 1
            End If
        Next

        ' The helpers take dest by reference. Each two-slot helper advances it once itself and
        ' this loop adds the second step, so in the example the print items land in slots 3 and 4
        ' and the file item in slot 5.
        For src = 0 To appData.RightFaxNotifications.Count - 1
            If appData.RightFaxNotifications(src).Enabled Then
                If TypeOf appData.RightFaxNotifications(src) Is PrintNotification Then
                    setPrintNotifyToSdk(scrn.SetUpItem, appData.RightFaxNotifications(src), dest)
                ElseIf TypeOf appData.RightFaxNotifications(src) Is EmailNotification Then
                    setEmaiNotifyToSdk(scrn.SetUpItem, appData.RightFaxNotifications(src), dest)
                Else
                    setFileNotifyToSdk(scrn.SetUpItem, appData.RightFaxNotifications(src), dest)
                End If
                dest = dest + 1
            End If
        Next
        ' The screen is stored as the application's setup screen and flagged as the first screen.
        sdkData.AppInfo.SetupScrn = scrn
        sdkData.AppInfo.FirstScreen = OpenApiSDKv3.Outer.Struct.eAppInfoFirstScreen.APPINFOFIRSTSCREEN_TRUE
    End Sub
    ''' <summary>
    ''' Maps the four fax resolution types to SDK values; any other value throws
    ''' ParametarSettingException.
    ''' </summary>
    Private Function setResolutionToSdk(ByVal reso As ScanSetting.FaxSetupResolutionTypes) As Long
        Select Case reso
            Case ScanSetting.FaxSetupResolutionTypes.Standard
                Return OpenApiSDKv3.Outer.Struct.eResolutionType.RESOLUTIONTYPE_STANDARD
            Case ScanSetting.FaxSetupResolutionTypes.Fine
                Return OpenApiSDKv3.Outer.Struct.eResolutionType.RESOLUTIONTYPE_FINE
            Case ScanSetting.FaxSetupResolutionTypes.UltraFine
                Return OpenApiSDKv3.Outer.Struct.eResolutionType.RESOLUTIONTYPE_ULTRAFINE
            Case ScanSetting.FaxSetupResolutionTypes.Super
                Return OpenApiSDKv3.Outer.Struct.eResolutionType.RESOLUTIONTYPE_SUPER
            Case Else
                Throw New PanelLinkApplications.ParametarSettingException
        End Select
    End Function
    ''' <summary>
    ''' Fills the address part of the application info. A child screen fills AppAddrScrn and gets a
    ''' placeholder root. A root screen fills AppAddrRoot with one entry per child and gets a
    ''' placeholder child. Any other type is marked not defined and gets both placeholders, so both
    ''' parts are always populated.
    ''' </summary>
    Friend Sub setRootScreenToSdk(ByRef setData As OpenApiSDKv3.Outer.Struct.cDevPanelSetAppScreenIPData, ByVal getData As PanelShared.PanelScreenBase)

        If TypeOf getData Is PanelShared.ChildScreen Then
            setData.AppInfo.RootScrn = OpenApiSDKv3.Outer.Struct.eAppInfoRootScrn.APPINFOROOTSCRN_FALSE
            Dim chScrn As ChildScreen = DirectCast(getData, ChildScreen)
            setData.AppInfo.AppAddrScrn.ButtonName = chScrn.Name
            setData.AppInfo.AppAddrScrn.Index = chScrn.Index
            setData.AppInfo.AppAddrScrn.Title = chScrn.Title
            setData.AppInfo.AppAddrRoot = createDummyRootScreen()
        ElseIf TypeOf getData Is PanelShared.RootScreen Then
            setData.AppInfo.RootScrn = OpenApiSDKv3.Outer.Struct.eAppInfoRootScrn.APPINFOROOTSCRN_TRUE
            Dim reScrn As RootScreen = DirectCast(getData, RootScreen)
            Dim i As Integer = 0
            Dim dataCount As Integer = reScrn.ChildScreens.Count
            ' With no child screens this is an empty array.
            Dim appScrn(dataCount - 1) As OpenApiSDKv3.Outer.Struct.cAppAddrScrn
            For i = 0 To dataCount - 1
                appScrn(i).ButtonName = reScrn.ChildScreens(i).Name
                appScrn(i).Index = reScrn.ChildScreens(i).Index
                appScrn(i).Title = reScrn.ChildScreens(i).Title
            Next
            ' CategoryNum comes from ButtonCount, not from the child count used to size the array.
            setData.AppInfo.AppAddrRoot.CategoryNum = reScrn.ButtonCount
            setData.AppInfo.AppAddrRoot.RootTitle = reScrn.Title
            setData.AppInfo.AppAddrRoot.AppAddrScrn = appScrn
            setData.AppInfo.AppAddrScrn = createDummyChildScreen()
        Else
            setData.AppInfo.RootScrn = OpenApiSDKv3.Outer.Struct.eAppInfoRootScrn.APPINFOROOTSCRN_NOTDEFINED
            setData.AppInfo.AppAddrRoot = createDummyRootScreen()
            setData.AppInfo.AppAddrScrn = createDummyChildScreen()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the fax setup, the resolution and color enable flags come from the input, and the
    ''' resolution and color modes are passed as their numeric enum values.
    ''' </summary>
    Friend Function setScanInfoToSdk(ByVal getData As ScanSetupInformation) As OpenApiSDKv3.Outer.Struct.cScanSetup
        Dim setData As OpenApiSDKv3.Outer.Struct.cScanSetup
        With getData
            setData.FileFormEnable = .FileFormatEnabled
            setData.FileForm = setFileFormatToSdk(.FileFormat)
            setData.ResolutionScanEnable = .ResolutionEnabled
            setData.ResolutionScan = CInt(.Resolution)
            setData.ColorEnable = .ColorModeEnabled
            setData.Color = CInt(.ColorMode)
        End With
        Return setData
    End Function


    ''' <summary>
    ''' Prints the notification of the notification settings.
    ''' </summary>
    Private Sub setPrintNotifyToSdk(ByRef setData() As OpenApiSDKv3.Outer.Struct.cSetupItem, ByVal print As PrintNotification, ByRef itemIndex As Integer)
        ' Port-based printing yields an event dropdown followed by a numeric port field limited to
        ' 1 to 65535. Otherwise the dropdown is followed by a queue name text box of up to 32
        ' characters. Both layouts write two consecutive slots and leave itemIndex on the second.
        If print.UsePort Then
            setData(itemIndex).ThisSchema = NOTIFY_PRINT_EVENT
            setData(itemIndex).SelectInfo = setNotificationEvents(print)
            setData(itemIndex).Index = itemIndex + 1
            setData(itemIndex).UI = OpenApiSDKv3.Outer.Struct.eSetupItemUI.SETUPITEM_DROPDOWN
            ' The title resource key is, for example,
            ' "DRADEVIO.SetupTool.Device.Applications.Extension.DefaultButtonName.NotifyPrintEvent".
            setData(itemIndex).Title = myResMan.GetString(getNotifyItemButtonNameResourcePath() & "." & NOTIFY_PRINT_EVENT_NAME)
            createStringItem(setData(itemIndex), New StringTypeItem, True)
            createDateItem(setData(itemIndex), New DateTimeTypeItem, True)
            createNumberItem(setData(itemIndex), New NumberTypeItem, True)
            itemIndex = itemIndex + 1
            setData(itemIndex).ThisSchema = NOTIFY_PRINT
            setData(itemIndex).Index = itemIndex + 1
            setData(itemIndex).UI = OpenApiSDKv3.Outer.Struct.eSetupItemUI.SETUPITEM_NUMBERTEXTBOX
            setData(itemIndex).Title = myResMan.GetString(getNotifyItemButtonNameResourcePath() & "." & NOTIFY_PRINT_NAME)
            ' CInt throws if Parameter holds non-numeric text.
            setData(itemIndex).NumericInfo.Default = CInt(print.Parameter)
            setData(itemIndex).NumericInfo.MinimumNum = 1
            setData(itemIndex).NumericInfo.MaximumNum = 65535
            setData(itemIndex).NumericInfo.Message = ""
            setData(itemIndex).NumericInfo.ShowType = OpenApiSDKv3.Outer.Struct.eNumericInfoShowType.NUMERICINFOSHOWTYPE_NUMERIC
            setData(itemIndex).NumericInfo.InvalidCondition = OpenApiSDKv3.Outer.Struct.eNumericInfoInvalidCondition.NUMERICINFOINVALIDCONDITION_STRINGTOSPACE
            ' The remaining sections get placeholders, following the pattern of every setup item
            ' built here.
            createSelectItem(setData(itemIndex), New SelectTypeItem, True)
            createDateItem(setData(itemIndex), New DateTimeTypeItem, True)
            createStringItem(setData(itemIndex), New StringTypeItem, True)
        Else
            setData(itemIndex).ThisSchema = NOTIFY_QUEUE_EVENT
            setData(itemIndex).SelectInfo = setNotificationEvents(print)
            setData(itemIndex).Index = itemIndex + 1
            setData(itemIndex).UI = OpenApiSDKv3.Outer.Struct.eSetupItemUI.SETUPITEM_DROPDOWN
            setData(itemIndex).Title = myResMan.GetString(getNotifyItemButtonNameResourcePath() & "." & NOTIFY_QUEUE_EVENT_NAME)
            createStringItem(setData(itemIndex), New StringTypeItem, True)
            createDateItem(setData(itemIndex), New DateTimeTypeItem, True)
            createNumberItem(setData(itemIndex), New NumberTypeItem, True)
            itemIndex = itemIndex + 1
            setData(itemIndex).ThisSchema = NOTIFY_QUEUE
            setData(itemIndex).StringInfo.Default = print.Parameter
            setData(itemIndex).Index = itemIndex + 1
            setData(itemIndex).UI = OpenApiSDKv3.Outer.Struct.eSetupItemUI.SETUPITEM_TEXTBOX
            setData(itemIndex).Title = myResMan.GetString(getNotifyItemButtonNameResourcePath() & "." & NOTIFY_QUEUE_NAME)
            setData(itemIndex).StringInfo.MinimumLength = 0
            setData(itemIndex).StringInfo.MaximumLength = 32
            setData(itemIndex).StringInfo.Message = ""
            setData(itemIndex).StringInfo.InvalidCondition = OpenApiSDKv3.Outer.Struct.eStringInfoInvalidCondition.STRINGINFOINVALIDCONDITION_OUTPUTINVALIDCHAR
            setData(itemIndex).StringInfo.ShowType = OpenApiSDKv3.Outer.Struct.eStringInfoShowType.STRINGINFOSHOWTYPE_FREE
            createSelectItem(setData(itemIndex), New SelectTypeItem, True)
            createDateItem(setData(itemIndex), New DateTimeTypeItem, True)
            createNumberItem(setData(itemIndex), New NumberTypeItem, True)
        End If
    End Sub
    ''' <summary>
    ''' Email the notification of the notification settings.
    ''' </summary>
    Private Sub setEmaiNotifyToSdk(ByRef setData() As OpenApiSDKv3.Outer.Struct.cSetupItem, ByVal email As EmailNotification, ByRef itemIndex As Integer)
        ' Same two-slot layout as the queue case: a timing dropdown, then a text box of at most 32
        ' characters that defaults to the destination address.
        setData(itemIndex).ThisSchema = NOTIFY_EMAIL_EVENT
        setData(itemIndex).SelectInfo = setNotificationEvents(email)
        setData(itemIndex).Index = itemIndex + 1
        setData(itemIndex).UI = OpenApiSDKv3.Outer.Struct.eSetupItemUI.SETUPITEM_DROPDOWN
        setData(itemIndex).Title = myResMan.GetString(getNotifyItemButtonNameResourcePath() & "." & NOTIFY_EMAIL_EVENT_NAME)
        createStringItem(setData(itemIndex), New StringTypeItem, True)
        createDateItem(setData(itemIndex), New DateTimeTypeItem, True)
        createNumberItem(setData(itemIndex), New NumberTypeItem, True)
        itemIndex = itemIndex + 1
        setData(itemIndex).ThisSchema = NOTIFY_EMAIL
        setData(itemIndex).StringInfo.Default = email.ToAddress
        setData(itemIndex).Index = itemIndex + 1
        setData(itemIndex).UI = OpenApiSDKv3.Outer.Struct.eSetupItemUI.SETUPITEM_TEXTBOX
        setData(itemIndex).Title = myResMan.GetString(getNotifyItemButtonNameResourcePath() & "." & NOTIFY_EMAIL_NAME)
        setData(itemIndex).StringInfo.MinimumLength = 0
        setData(itemIndex).StringInfo.MaximumLength = 32
        setData(itemIndex).StringInfo.Message = ""
        setData(itemIndex).StringInfo.InvalidCondition = OpenApiSDKv3.Outer.Struct.eStringInfoInvalidCondition.STRINGINFOINVALIDCONDITION_OUTPUTINVALIDCHAR
        setData(itemIndex).StringInfo.ShowType = OpenApiSDKv3.Outer.Struct.eStringInfoShowType.STRINGINFOSHOWTYPE_FREE
        createSelectItem(setData(itemIndex), New SelectTypeItem, True)
        createDateItem(setData(itemIndex), New DateTimeTypeItem, True)
        createNumberItem(setData(itemIndex), New NumberTypeItem, True)
    End Sub

    ''' <summary>
    ''' Saves as a file notification of the notification settings.
    ''' </summary>
    Private Sub setFileNotifyToSdk(ByRef setData() As OpenApiSDKv3.Outer.Struct.cSetupItem, ByVal file As FileNotification, ByRef itemIndex As Integer)

        ' File notifications take a single slot, the timing dropdown, so itemIndex is not advanced
        ' here.
        setData(itemIndex).ThisSchema = NOTIFY_FILE_EVENT
        setData(itemIndex).SelectInfo = setNotificationEvents(file)
        setData(itemIndex).Index = itemIndex + 1
        setData(itemIndex).UI = OpenApiSDKv3.Outer.Struct.eSetupItemUI.SETUPITEM_DROPDOWN
        setData(itemIndex).Title = myResMan.GetString(getNotifyItemButtonNameResourcePath() & "." & NOTIFY_FILE_EVENT_NAME)
        createStringItem(setData(itemIndex), New StringTypeItem, True)
        createDateItem(setData(itemIndex), New DateTimeTypeItem, True)
        createNumberItem(setData(itemIndex), New NumberTypeItem, True)
    End Sub


    ''' <summary>
    ''' Builds the fixed four-choice timing dropdown with Never, Error, Success and Always at
    ''' indexes 1 to 4; the choice titles are looked up through the factory's resource ids.
    ''' </summary>
    Private Function setNotificationEvents(ByVal getData As PanelApplications.RightFaxNotification.FileNotification) As OpenApiSDKv3.Outer.Struct.cSelectInfo
        Dim sels(3) As OpenApiSDKv3.Outer.Struct.cSelection
        Dim selectInfo As OpenApiSDKv3.Outer.Struct.cSelectInfo
        With selectInfo
            .SelectionNum = 4
            ' Timing is 0-based and SDK indexes are 1-based, so Timing 0 selects Never and Timing
            ' 3 selects Always.
            .Default = getData.Timing + 1
            .InvalidCondition = OpenApiSDKv3.Outer.Struct.eSelectInfoInvalidCondition.SELECTINFOINVALIDCONDITION_STRINGTOSPACE
            .Message = ""
        End With

        Dim ch As Integer = 0
        sels(ch).Index = 1
        sels(ch).Name = myResMan.GetString(factory.CreateChoicesResourceId(NOTIFY_EVENTS_NEVER_NAME))
        sels(ch).Schema = NOTIFY_EVENTS_NEVER

        ch = 1
        sels(ch).Index = 2
        sels(ch).Name = myResMan.GetString(factory.CreateChoicesResourceId(NOTIFY_EVENTS_ERROR_NAME))
        sels(ch).Schema = NOTIFY_EVENTS_ERROR

        ch = 2
        sels(ch).Index = 3
        sels(ch).Name = myResMan.GetString(factory.CreateChoicesResourceId(NOTIFY_EVENTS_SUCCESS_NAME))
        sels(ch).Schema = NOTIFY_EVENTS_SUCCESS

        ch = 3
        sels(ch).Index = 4
        sels(ch).Name = myResMan.GetString(factory.CreateChoicesResourceId(NOTIFY_EVENTS_ALWAYS_NAME))
        sels(ch).Schema = NOTIFY_EVENTS_ALWAYS

        selectInfo.Selection = sels
        Return selectInfo

    End Function
    ''' <summary>
    ''' Each converter sets the UI kind, fills its own section from the item's value and fills the
    ''' other three with dummies; DirectCast throws if Value is not of the expected type.
    ''' </summary>
    Private Function setStringItemToSdk(ByVal getItem As SetupItem) As OpenApiSDKv3.Outer.Struct.cSetupItem
        Dim setItem As OpenApiSDKv3.Outer.Struct.cSetupItem
        Dim getValue As StringTypeItem
        getValue = DirectCast(getItem.Value, StringTypeItem)
        setItem.UI = OpenApiSDKv3.Outer.Struct.eSetupItemUI.SETUPITEM_TEXTBOX
        createStringItem(setItem, getValue, False)
        createSelectItem(setItem, New SelectTypeItem, True)
        createDateItem(setItem, New DateTimeTypeItem, True)
        createNumberItem(setItem, New NumberTypeItem, True)
        Return setItem
    End Function

    ''' <summary>
    ''' Numeric counterpart: a number text box whose numeric section comes from the NumberTypeItem.
    ''' </summary>
    Private Function setNumberItemToSdk(ByVal getItem As SetupItem) As OpenApiSDKv3.Outer.Struct.cSetupItem
        Dim getValue As NumberTypeItem
        getValue = DirectCast(getItem.Value, NumberTypeItem)
        Dim setItem As OpenApiSDKv3.Outer.Struct.cSetupItem
        setItem.UI = OpenApiSDKv3.Outer.Struct.eSetupItemUI.SETUPITEM_NUMBERTEXTBOX
        createNumberItem(setItem, getValue, False)
        createSelectItem(setItem, New SelectTypeItem, True)
        createDateItem(setItem, New DateTimeTypeItem, True)
        createStringItem(setItem, New StringTypeItem, True)
        Return setItem
    End Function

    ''' <summary>
    ''' Date-time counterpart: the display type and the device-time default come from the
    ''' DateTimeTypeItem.
    ''' </summary>
    Private Function setDateTimeItemToSdk(ByVal getItem As SetupItem) As OpenApiSDKv3.Outer.Struct.cSetupItem
        Dim getValue As DateTimeTypeItem
        getValue = DirectCast(getItem.Value, DateTimeTypeItem)
        Dim setItem As OpenApiSDKv3.Outer.Struct.cSetupItem

        setItem.UI = OpenApiSDKv3.Outer.Struct.eSetupItemUI.SETUPITEM_DATETIME
        createDateItem(setItem, getValue, False)
        createSelectItem(setItem, New SelectTypeItem, True)
        createNumberItem(setItem, New NumberTypeItem, True)
        createStringItem(setItem, New StringTypeItem, True)
        Return setItem
    End Function

    ''' <summary>
    ''' Select counterpart: the dropdown lists only the available choices, in their original order.
    ''' </summary>
    Private Function setSelectItemToSdk(ByVal getItem As SetupItem) As OpenApiSDKv3.Outer.Struct.cSetupItem
        Dim getValue As SelectTypeItem
        getValue = DirectCast(getItem.Value, SelectTypeItem)
        Dim setItem As OpenApiSDKv3.Outer.Struct.cSetupItem

        setItem.UI = OpenApiSDKv3.Outer.Struct.eSetupItemUI.SETUPITEM_DROPDOWN
        createSelectItem(setItem, getValue, False)
        createNumberItem(setItem, New NumberTypeItem, True)
        createStringItem(setItem, New StringTypeItem, True)
        createDateItem(setItem, New DateTimeTypeItem, True)
        Return setItem
    End Function

    ''' <summary>
    ''' Returns a list of preview settings in the factory.
    ''' </summary>
    Friend Function previewChoice() As PanelApplications.ChoiceItemList
        ' Hands back the factory's preview list as it is.
        Return factory.PreviewChoice
    End Function

    ''' <summary>
    ''' Returns a list of setting of delivery in the factory.
    ''' </summary>
    Friend Function deliveryChoices() As PanelApplications.ChoiceItemList
        ' Hands back the factory's delivery list as it is.
        Return factory.DeliveryChoices
    End Function

    ''' <summary>
    ''' The message key is RESOUCE_ID_LOG_HEADER plus resouceID, so "Success.Connect" reads
    ''' "DRADEVIO.SetupTool.Devices.Message.Log.Success.Connect". Every entry is written with
    ''' level "I", failures included.
    ''' </summary>
    Private Sub logWriter(ByVal resouceID As String)
        Dim msg As String = ""
        msg = myResMan.GetString(RESOUCE_ID_LOG_HEADER & resouceID)
        logger.UserLog(devId.IpAddress, devId.RegistName.Trim(), msg, "I")

    End Sub
    Private Sub logWriter(ByVal resouceID As String, ByVal substitution As String)
        Dim msg As String = ""
        ' The resource text serves as a format string, and substitution fills its {0} placeholder.
        msg = String.Format(myResMan.GetString(RESOUCE_ID_LOG_HEADER & resouceID), substitution)
        logger.UserLog(devId.IpAddress.Trim(), devId.RegistName.Trim(), msg, "I")

    End Sub
    Private Sub logWriter(ByVal resouceID As String, ByVal substitution1 As String, ByVal substitution2 As String)
        Dim msg As String = ""
        ' The resource text serves as a format string with two placeholders, {0} and {1}.
        msg = String.Format(myResMan.GetString(RESOUCE_ID_LOG_HEADER & resouceID), substitution1, substitution2)
        logger.UserLog(devId.IpAddress.Trim(), devId.RegistName.Trim(), msg, "I")

    End Sub
    ''' <summary>
    ''' Turns an SDK error code into localized text, which is used as the substitution in failure
    ''' log entries.
    ''' </summary>
    Friend Function errorMessage(ByVal errCode As Integer) As String
        Dim returnMess As String = ""
        ' Codes 10 and 15 append the SDK's last error details in brackets and return early.
        ' Any code not listed maps to Error.Unexpected. For example, code 3 reads the resource
        ' "DRADEVIO.SetupTool.Devices.Message.Log.Error.Timeout".
        Select Case errCode
            Case 5
                returnMess = RESOUCE_ID_LOG_HEADER & "Error.Connection"
            Case 3
                returnMess = RESOUCE_ID_LOG_HEADER & "Error.Timeout"
            Case 4
                returnMess = RESOUCE_ID_LOG_HEADER & "Error.Parameter"
            Case 15
                returnMess = RESOUCE_ID_LOG_HEADER & "Error.OpenApiInfo"
                Return myResMan.GetString(returnMess) & " [" & getLastOpenApiErrorDetails() & "]"
            Case 13
                returnMess = RESOUCE_ID_LOG_HEADER & "Error.DeviceInfo"
            Case 14
                returnMess = RESOUCE_ID_LOG_HEADER & "Error.AuthSetting"
            Case 2
                returnMess = RESOUCE_ID_LOG_HEADER & "Error.NotSupport"
            Case 40
                returnMess = RESOUCE_ID_LOG_HEADER & "Error.NotLogedin"
            Case 20
                returnMess = RESOUCE_ID_LOG_HEADER & "Error.AlreadyLogin"
            Case 38
                returnMess = RESOUCE_ID_LOG_HEADER & "Error.NoNeedAuth"
            Case 39
                returnMess = RESOUCE_ID_LOG_HEADER & "Error.NoNeedTrack"
            Case 10
                returnMess = RESOUCE_ID_LOG_HEADER & "Error.OpenApi"
                Return myResMan.GetString(returnMess) & " [" & getLastOpenApiErrorDetails() & "]"
            Case Else
                returnMess = RESOUCE_ID_LOG_HEADER & "Error.Unexpected"
        End Select
        Return myResMan.GetString(returnMess)
    End Function
End Class
