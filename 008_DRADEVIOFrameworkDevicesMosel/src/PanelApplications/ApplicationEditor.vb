' Converts between the panel framework's application and address objects and the device SDK's
' application-screen and speed-dial records, and runs each device session that reads or writes
' them. Each entry point connects and then logs in with the stored operator. The save and
' registration paths also enter the device lock. Nested Finally blocks then exit the lock, log out
' and disconnect in the reverse order. Reads go through getSpecifyApp, which passes the device
' record to setApplicationInfoToFramework and its server, login, fax and screen converters. Saves
' go through setApplicationInfoToSdk, which builds the record the other way. Device result codes
' are checked against TYPE_FAIL, TYPE_SUCCESS and TYPE_MACHINE_BUSY, and failures go to the
' device's errorHandler.
Imports DRADEVIO.Framework.devices.UserSetting
Imports DRADEVIO.Framework.Devices.PanelCustomize
Imports DRADEVIO.OpenApiSDKv3.Outer
Imports DRADEVIO.OpenApiSDKv3.Outer.Struct
Imports DRADEVIO.Framework.Devices.ScanSetting
Imports DRADEVIO.Framework.Devices.Mosel.PanelShared
Imports DRADEVIO.Framework.Devices.Mosel.User


Namespace PanelApplications
''' <summary>
''' Keeps no state beyond the device and operator, so each call opens and closes its own connection
''' and nothing stays connected between calls.
''' </summary>
Friend Class ApplicationEditor
    Inherits DRADEVIO.Framework.Devices.PanelCustomize.ApplicationEditorBase
    ''' <summary>
    ''' Device wrapper that every method drives. It must be set through TargetDevice before any
    ''' call, since no method checks it for Nothing.
    ''' </summary>
    Private dev As StandardModel
    ''' <summary>
    ''' Operator passed to loginDevice at the start of each session.
    ''' </summary>
    Private ope As [Operator]
    ''' <summary>
    ''' Written into AppInfo.Version of every application built by setApplicationInfoToSdk.
    ''' </summary>
    Private Const OPENAPI_VERSION As String = "2.0"
    ''' <summary>
    ''' Maximum number of characters in a speed-dial name; limitAddressName cuts longer names down
    ''' to it.
    ''' </summary>
    Private Const ADDRESS_NAME_LENGTH_LIMIT As Integer = 24

#Region "Properties"
    Friend Property TargetDevice() As StandardModel
        Get
            Return Me.dev
        End Get
        Set(ByVal value As StandardModel)
            Me.dev = value
        End Set
    End Property

    Friend Property Operation() As [Operator]
        Get
            Return Me.ope
        End Get
        Set(ByVal value As [Operator])
            Me.ope = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Leaves the device and operator unset; callers assign TargetDevice and Operation before using
    ''' the editor.
    ''' </summary>
    Friend Sub New()
    End Sub

#Region "Functions"
#Region "Public"

#Region "Address Registration"
    ''' <summary>
    ''' Registers addresses as speed-dial entries inside one connected, logged-in, locked session.
    ''' The lock result is copied into res and, if the lock is refused, returned at once. Each
    ''' address is converted by setRegistAddrData and passed to Regist_Abbr with its list position.
    ''' The loop ends as soon as Regist_Abbr hands back a result object. The Finally blocks then
    ''' exit the lock, log out and disconnect in the reverse of the order they were entered.
    ''' </summary>
    Public Overrides Function AddressRegistration(ByVal addrList As AddressInformationBaseList) As OpenApiResultBase
        Dim err As Integer = 0
        Dim res As SpeedDialRegistResult
        Dim ipData As cRegistAbbrIPData
        Dim euNo As Short = 0
        Dim opData As cRegistAbbrOPData
        Dim i As Integer = -1
        Dim index As Integer = 0
        Dim lockParam As New DeviceLockParameterBase
        res = New SpeedDialRegistResult

        ' The connect call sits outside the outer Try, so an exception from it skips both logout
        ' and disconnect.
        Me.dev.ConnectDevice()

        Try
            Me.dev.loginDevice(Me.ope)

            Try
                ' Copies only the fields the lock call filled, so a missing error object or SDK
                ' code leaves the corresponding field of res untouched.
                With CType(Me.dev.EnterDeviceLock(lockParam), OpenApiPh3ResultBase)
                    If Not IsNothing(.LastOpenApiError) Then
                        res.LastOpenApiError = .LastOpenApiError
                    End If
                    res.Result = .Result
                    If Not IsNothing(.SdkErrorCode) Then
                        res.SdkErrorCode = .SdkErrorCode
                    End If
                End With

                ' Returning here still runs the outer Finally blocks for logout and disconnect,
                ' but not the inner one, so no unlock is sent for a lock that was never taken.
                If res.Result = False Then Return res

                Try
                    For index = 0 To addrList.Count - 1
                        ' DirectCast requires every item to be an AddressInformation; an item of
                        ' any other type throws InvalidCastException.
                        ipData = setRegistAddrData(DirectCast(addrList.Item(index), AddressInformation))
                        ' The index passed here is the list position, while the entry number
                        ' written to the device comes from each address's own Index inside
                        ' setRegistAddrData.
                        res = Me.dev.Regist_Abbr(ipData, opData, err, index)
                        If Not IsNothing(res) Then Return res
                    Next

                Finally
                    ' res is rebuilt from the unlock result alone, replacing whatever the lock or
                    ' registration steps had put there.
                    With CType(Me.dev.ExitDeviceLock(New ExitLockParameterBase), OpenApiPh3ResultBase)
                        res = New SpeedDialRegistResult
                        If Not IsNothing(.LastOpenApiError) Then
                            res.LastOpenApiError = .LastOpenApiError
                        End If
                        res.Result = .Result
                        If Not IsNothing(.SdkErrorCode) Then
                            res.SdkErrorCode = .SdkErrorCode
                        End If
                    End With
                End Try

            Finally
                ' err serves as the error-number slot for both logout and disconnect.
                Me.dev.logoutDevice(err)
            End Try

        Finally
            res = Nothing
            Me.dev.disconnectDevice(err)
        End Try

    End Function
    
    ''' <summary>
    ''' Reuses the notification it is given, so several setup items describing the same email
    ''' notification all update one object. A new one is created only for Nothing, and either way
    ''' the result comes back enabled.
    ''' </summary>
    Private Function createEmailNotify(ByVal eNotify As RightFaxNotification.EmailNotification) As RightFaxNotification.EmailNotification
        If eNotify Is Nothing Then
            eNotify = New RightFaxNotification.EmailNotification
        End If
        eNotify.Enabled = True
        Return eNotify
    End Function

    ''' <summary>
    ''' Same merge rule as createEmailNotify, applied to the print notification.
    ''' </summary>
    Private Function createPrintNotify(ByVal pNotify As RightFaxNotification.PrintNotification) As RightFaxNotification.PrintNotification
        If pNotify Is Nothing Then
            pNotify = New RightFaxNotification.PrintNotification
        End If
        pNotify.Enabled = True
        Return pNotify
    End Function
#End Region

#Region "Application Setting"
    ''' <summary>
    ''' Deletes the application screen at the given device index. It opens no connection and takes
    ''' no lock itself, so it must run inside a session the caller already holds, as SaveAll does. A
    ''' refused delete passes the device's error number to errorHandler.
    ''' </summary>
    Protected Overrides Sub delApp(ByVal index As Integer)
        Dim err As Integer = 0
        Dim ipData As New cDevPanelDeleteAppScreenIPData
        Dim lockParam As New DeviceLockParameterBase
        Try
            ipData.Index = index
            If Not Me.dev.DevPanel_DeleteAppScreen(ipData, err) Then
                Me.dev.errorHandler(err)
            End If
        Finally
        End Try
    End Sub
#End Region

#End Region

#Region "Private"

#Region "Common Function"
    ''' <summary>
    ''' Returns True as soon as one application is not blank; an empty list, or one holding only
    ''' blank slots, gives False.
    ''' </summary>
    Private Function existApplicationInList(ByVal list As ApplicationList) As Boolean
        Dim i As Integer = 0
        For i = 0 To list.Count - 1
            If Not list.Item(i).IsBlank Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Maps the three schemas that need device-side option lists to the device's current choices:
    ''' Auth to authentication, Dlvr to delivery and HFP to preview. Any other schema falls out of
    ''' the Select, and VB then returns Nothing, so callers use this only for these three.
    ''' </summary>
    Private Function getChoiceList(ByRef outdata As cSetupItem) As ChoiceItemList

        Select Case outdata.ThisSchema
            Case "Auth"
                Return Me.dev.authenticationChoices
            Case "Dlvr"
                Return Me.dev.deliveryChoices()
            Case "HFP"
                Return Me.dev.previewChoice
        End Select

    End Function

    ''' <summary>
    ''' Reads the device-wide fax button name and default index into appList. On failure the error
    ''' number goes to errorHandler; on a busy machine the list keeps the values it already had.
    ''' </summary>
    Private Sub getDevicePanelSetting(ByVal appList As ApplicationList)
        Dim err As Integer = 0
        Dim getDevice As New cDevPanelDeviceSettingOPData
        Dim resType As Integer = 0

        resType = Me.dev.DevPanel_GetDeviceSetting(getDevice, err)

        Select Case resType
            Case Me.dev.TYPE_FAIL
                Me.dev.errorHandler(err)

            Case Me.dev.TYPE_SUCCESS
                appList.ButtonName = getDevice.DeviceSetting.FaxButtonName
                appList.DefaultIndex = getDevice.DeviceSetting.FaxDefaultSetting

            Case Me.dev.TYPE_MACHINE_BUSY
        End Select
    End Sub

    ''' <summary>
    ''' Picks the phone-keypad letter group of an address name from its first character, treating A
    ''' to Z case-insensitively. For example "Oliver" gives MNO and "sam" gives PQRS, while a digit,
    ''' a symbol or a non-ASCII letter gives Other. The name needs at least one character, since
    ''' Chars(0) throws on an empty string.
    ''' </summary>
    Private Function getSearchKey(ByVal address As AddressInformation) As eComSearchKey
        Select Case address.Name.Chars(0)
            Case "A"c, "B"c, "C"c, "a"c, "b"c, "c"c
                Return eComSearchKey.ABC
            Case "D"c, "E"c, "F"c, "d"c, "e"c, "f"c
                Return eComSearchKey.DEF
            Case "G"c, "H"c, "I"c, "g"c, "h"c, "i"c
                Return eComSearchKey.GHI
            Case "J"c, "K"c, "L"c, "j"c, "k"c, "l"c
                Return eComSearchKey.JKL
            Case "M"c, "N"c, "O"c, "m"c, "n"c, "o"c
                Return eComSearchKey.MNO
            Case "P"c, "Q"c, "R"c, "S"c, "p"c, "q"c, "r"c, "s"c
                Return eComSearchKey.PQRS
            Case "T"c, "U"c, "V"c, "t"c, "u"c, "v"c
                Return eComSearchKey.TUV
            Case "W"c, "X"c, "Y"c, "Z"c, "w"c, "x"c, "y"c, "z"c
                Return eComSearchKey.WXYZ
            Case Else
                Return eComSearchKey.Other
        End Select
    End Function

    ''' <summary>
    ''' Finds where the item's default selection sits in the device's choice list, as a 1-based
    ''' position. SelectInfo.Default is 1-based, hence the minus one before indexing Selection. For
    ''' example, Default 2 with selections X, Y, Z picks Y; if the device list is Z, Y, then Y
    ''' matches at i = 1 and 2 is returned. When no schema matches, the loop ends without a Return
    ''' and VB returns 0.
    ''' </summary>
    Private Function getSelectItemDefaultIndex(ByRef outdata As cSetupItem) As Integer
        Dim selectList As ChoiceItemList = Me.getChoiceList(outdata)
        Dim defaultNo As Integer = outdata.SelectInfo.Default - 1
        Dim i As Integer = 0
        For i = 0 To selectList.Count - 1
            If selectList.Item(i).Schema.Equals(outdata.SelectInfo.Selection(defaultNo).Schema) Then
                Return (i + 1)
            End If
        Next
    End Function

    ''' <summary>
    ''' Fetches one application screen by device index and converts it with
    ''' setApplicationInfoToFramework. With allApp False, a failure whose last error detail is
    ''' GeneralNotFoundSpecifiedID yields an empty ApplicationInformation instead of reaching
    ''' errorHandler. This lets getApp treat a missing index as an empty slot. Every other failure,
    ''' and every failure when allApp is True, goes to errorHandler.
    ''' </summary>
    Private Function getSpecifyApp(ByVal index As Integer, ByVal allApp As Boolean) As ApplicationBasicInformation
        Dim App As New ApplicationInformation
        Dim err As Integer = 0
        Dim lastErr As New cLastOpenAPIError
        Dim ipData As cDevPanelGetAppScreenIPData
        Dim opData As cDevPanelGetAppScreenOPData
        Dim resType As Integer = -1

        ipData.Index = index
        resType = Me.dev.DevPanel_GetAppScreen(ipData, opData, err)
        Select Case resType
            Case Me.dev.TYPE_FAIL
                If allApp = False Then
                    If Me.dev.Get_LastOpenAPIError(lastErr) Then
                        ' Only this detail string is treated as an absent application; any other
                        ' last error falls through to errorHandler below.
                        If lastErr.ErrorDetails.Equals("GeneralNotFoundSpecifiedID") Then

                            Return New ApplicationInformation

                        End If
                    End If
                End If
                Me.dev.errorHandler(err)

            ' Busy is treated like success, so the returned screen data is converted in both
            ' cases.
            Case Me.dev.TYPE_SUCCESS, Me.dev.TYPE_MACHINE_BUSY
                setApplicationInfoToFramework(App, opData.AppInfo)
        End Select
        Return App
    End Function

    ''' <summary>
    ''' Keeps only the first ADDRESS_NAME_LENGTH_LIMIT characters. For a 30-character name,
    ''' Remove(24, 6) drops the last six and returns the first 24; names of 24 characters or fewer
    ''' come back unchanged.
    ''' </summary>
    Private Function limitAddressName(ByVal name As String) As String
        If name.Length > ADDRESS_NAME_LENGTH_LIMIT Then
            name = name.Remove(ADDRESS_NAME_LENGTH_LIMIT, name.Length - ADDRESS_NAME_LENGTH_LIMIT)
        End If
        Return name
    End Function
#End Region

#Region "Address"
    ''' <summary>
    ''' Builds a speed-dial registration record from one framework address. Fax addresses go into
    ''' the fax phone number and Email addresses into the To field. Any other address type leaves
    ''' the send mode and address unset. The remaining fields take fixed values, and
    ''' setDummyAddrData then fills the multi-address and fax option blocks.
    ''' </summary>
    Private Function setRegistAddrData(ByVal addr As AddressInformation) As cRegistAbbrIPData
        Dim ipData As New cRegistAbbrIPData

        Select Case addr.AddressType
            Case AddressTypes.Fax
                ipData.Abbr.SendConfiguration.AddressInfo.SendMode = eComSendMode.Fax
                ipData.Abbr.SendConfiguration.AddressInfo.FaxMode.PhoneNumber = addr.Address
            Case AddressTypes.Email
                ipData.Abbr.SendConfiguration.AddressInfo.SendMode = eComSendMode.Email
                ipData.Abbr.SendConfiguration.AddressInfo.EmailMode.[To] = addr.Address
        End Select

        ' CShort throws OverflowException for an Index outside the Short range, for example 40000.
        ipData.Abbr.AbbrNo = CShort(addr.Index)
        ipData.Abbr.Name = limitAddressName(addr.Name)
        ipData.Abbr.SearchKey = getSearchKey(addr)
        ipData.Abbr.WellUse = False
        ipData.Abbr.SendConfiguration.SendGroup = eComSendGroup.Normal
        ipData.Abbr.SendConfiguration.NotificationMode.Notification = False
        ipData.Abbr.SendConfiguration.EmailInfo.ContentsNo = 0
        ipData.Abbr.SendConfiguration.EmailInfo.SubjectNo = 0
        ipData.Abbr.SendConfiguration.TargetAddressType = eTargetAddressType.Normal
        ipData.Abbr.SendConfiguration.AddressInfo.FtpServerMode.PortNo = 1
        ipData.Abbr.SendConfiguration.AddressInfo.FtpServerMode.Proxy = False
        ipData.Abbr.SendConfiguration.AddressInfo.FtpServerMode.Anonymous = False
        ipData.Abbr.SendConfiguration.AddressInfo.FtpServerMode.Passive = False
        ipData.Abbr.SendConfiguration.AddressInfo.BoxMode.BoxID = 0
        ' The same entry number is written both as the record's number and inside its address
        ' info.
        ipData.Abbr.SendConfiguration.AddressInfo.AbbrNo = CShort(addr.Index)
        ipData.Abbr.SendConfiguration.AddressInfo.GroupAbbrNo = 0
        ipData.Abbr.ReferLicence.UseReferLicence = eUseReferLicence.NotUse
        ipData.Abbr.ReferLicence.ReferGroupNo = 0
        ipData.Abbr.ReferLicence.ReferPossibleLevel = 0
        ' The creation condition is fixed to Auto here, whereas application saves take it from the
        ' caller through setSaveCondition.
        ipData.CreateCondition.Auto = True

        setDummyAddrData(ipData)
        Return ipData
    End Function

    Private Sub setDummyAddrData(ByRef inAddr As cRegistAbbrIPData)
        inAddr.Abbr.SendConfiguration.MultiAddressInfo.SendModeInfo.Email = False
        inAddr.Abbr.SendConfiguration.MultiAddressInfo.SendModeInfo.Box = False
        inAddr.Abbr.SendConfiguration.MultiAddressInfo.SendModeInfo.Fax = False
        inAddr.Abbr.SendConfiguration.MultiAddressInfo.SendModeInfo.Smb = False
        inAddr.Abbr.SendConfiguration.MultiAddressInfo.SendModeInfo.Abbr = False
        inAddr.Abbr.SendConfiguration.MultiAddressInfo.SendModeInfo.GroupAbbr = False
        inAddr.Abbr.SendConfiguration.MultiAddressInfo.SendModeInfo.Ftp = False
        inAddr.Abbr.SendConfiguration.MultiAddressInfo.SendModeInfo.UniversalSend = False
        inAddr.Abbr.SendConfiguration.MultiAddressInfo.EmailMode.ToList.ArraySize = 0
        inAddr.Abbr.SendConfiguration.MultiAddressInfo.FtpServerModeList.ArraySize = 0
        inAddr.Abbr.SendConfiguration.MultiAddressInfo.SmbModeList.ArraySize = 0
        inAddr.Abbr.SendConfiguration.MultiAddressInfo.BoxMode.BoxID = 0
        inAddr.Abbr.SendConfiguration.MultiAddressInfo.FaxMode.PhoneNumberList.ArraySize = 0
        inAddr.Abbr.SendConfiguration.MultiAddressInfo.AbbrNoList.ArraySize = 0
        inAddr.Abbr.FaxConfiguration.FaxCommonMode.FaxCapability = False
        inAddr.Abbr.FaxConfiguration.FaxCommonMode.CommLine.Line = eComLine.Line1
        inAddr.Abbr.FaxConfiguration.FaxCommonMode.CommLine.Auto = False
        inAddr.Abbr.FaxConfiguration.FaxCommonMode.Overseas = False
        inAddr.Abbr.FaxConfiguration.FaxCommonMode.Ecm = False
        inAddr.Abbr.FaxConfiguration.FaxCommonMode.V34Modem = False
        inAddr.Abbr.FaxConfiguration.FaxCommonMode.InOutSide.Enable = False
        inAddr.Abbr.FaxConfiguration.FaxCommonMode.InOutSide.Side = eComSide.Inside
        inAddr.Abbr.FaxConfiguration.FaxCommonMode.NumberOfOriginal = 0
        inAddr.Abbr.FaxConfiguration.FaxCommonMode.Check = False
        inAddr.Abbr.FaxConfiguration.FaxSendMode.QuickSend = False
        inAddr.Abbr.FaxConfiguration.FaxSendMode.PasswordSend = False
        inAddr.Abbr.FaxConfiguration.FaxSendMode.PollingSend = False
        inAddr.Abbr.FaxConfiguration.FaxSendMode.FCode = False
        inAddr.Abbr.FaxConfiguration.FaxSendMode.IdSend = False
        inAddr.Abbr.FaxConfiguration.FaxSendMode.Timer.Enable = False
        inAddr.Abbr.FaxConfiguration.FaxSendMode.Timer.TimeAccessValue.Hour = 0
        inAddr.Abbr.FaxConfiguration.FaxSendMode.Timer.TimeAccessValue.Minute = 0
    End Sub
#End Region


#Region "SendSetting"
    ''' <summary>
    ''' Copies the device's FTP transfer settings into a framework FtpServerSetting. The server
    ''' address is taken from AppCommOpenAPI.IP, while TransFTP supplies the login, port, data
    ''' address and option fields.
    ''' </summary>
    Private Function setServerInfoToFramework(ByVal getData As cAppInfo) As FtpServerSetting
        Dim serverInfo As New FtpServerSetting
        With serverInfo
            .Address = getData.AppCommOpenAPI.IP
            .AnonymouseAccess = getData.TransFTP.Anonymous
            .IsPassiveMode = getData.TransFTP.Passive
            .LoginId = getData.TransFTP.ID
            .LoginPassword = getData.TransFTP.Password
            .Port = getData.TransFTP.Port
            .DataTxAddress = getData.TransFTP.DataTxAddress
            .UseProxy = getData.TransFTP.Proxy

            ' Both certification fields are read back from the device here, while
            ' setServerInfoToSdk writes fixed none values for them.
            .CertificationType = getData.TransFTP.Certification
            .CertificationMethod = getData.TransFTP.CertificationType1
        End With
        Return serverInfo
    End Function

    ''' <summary>
    ''' Reverses setServerInfoToFramework for the login, port and option fields. The host type is
    ''' fixed to IP address and every certification field to its none value, whatever the framework
    ''' setting holds. The server address is not written here; it travels through
    ''' setServerInfoToOpenApi and setOpenApiLoginInfo.
    ''' </summary>
    Private Function setServerInfoToSdk(ByVal getData As FtpServerSetting) As cTransFTP
        Dim ftp As New cTransFTP
        ftp.Anonymous = getData.AnonymouseAccess
        ftp.Passive = getData.IsPassiveMode
        ftp.ID = getData.LoginId
        ftp.Password = getData.LoginPassword
        ftp.Port = getData.Port
        ftp.DataTxAddress = getData.DataTxAddress
        ftp.Proxy = getData.UseProxy
        ftp.CertificationType = eTransFTPCertificationType.typeNone
        ftp.HostType = eTransFTPHostType.typeIPAddress
        ftp.Certification = eTransFTPCertification.typeNoCertification
        ftp.CertificationType1 = eTransFTPCertificationType1.typeNone
        Return ftp
    End Function

    ''' <summary>
    ''' Converts the device's OpenAPI link settings into the framework login record. UsePasswordOnly
    ''' is True only when the certification type is typePasswordOnly; every other type gives False.
    ''' </summary>
    Private Function setOpenApiInfoToFramework(ByVal outData As cAppInfo) As PanelLinkApplications.ApplicationLoginInformation
        Dim login As New PanelLinkApplications.ApplicationLoginInformation
        With login
            .LoginId = outData.AppCommOpenAPI.ID
            .Password = outData.AppCommOpenAPI.Password
            .Port = outData.AppCommOpenAPI.Port
            .TargetAddress = outData.AppCommOpenAPI.IP
            .LoginType = outData.AppCommOpenAPI.Certification
            If outData.AppCommOpenAPI.CertificationType = eAppCommOpenAPICertificationType.typePasswordOnly Then
                .UsePasswordOnly = True
            Else
                .UsePasswordOnly = False
            End If
        End With
        Return login
    End Function

    ''' <summary>
    ''' Builds the OpenAPI link block for a save from only the target address and login type. Port
    ''' is fixed to 1, and the login ID and password held in apiInfo are not copied.
    ''' </summary>
    Private Function setOpenApiLoginInfo(ByVal apiInfo As PanelLinkApplications.ApplicationLoginInformation) As cAppCommOpenAPI
        Dim api As New cAppCommOpenAPI
        api.IP = apiInfo.TargetAddress
        api.Certification = apiInfo.LoginType
        api.Port = 1
        Return api
    End Function

    ''' <summary>
    ''' Copies the FTP server address into ApplicationAccess.TargetAddress, so it must run before
    ''' setOpenApiLoginInfo reads that property; setApplicationInfoToSdk calls them in that order.
    ''' ServerSetting must hold an FtpServerSetting for the cast to succeed.
    ''' </summary>
    Private Sub setServerInfoToOpenApi(ByVal app As ApplicationInformation)
        Dim server As FtpServerSetting = CType(app.ServerSetting, FtpServerSetting)
        With app.ApplicationAccess
            .TargetAddress = server.Address
        End With
    End Sub
#End Region

#Region "App"
    ''' <summary>
    ''' Fills a framework application from the device record by handing each block to its converter.
    ''' The root screen and first screen are built last, from the same record.
    ''' </summary>
    Private Sub setApplicationInfoToFramework(ByVal app As ApplicationInformation, ByVal outData As cAppInfo)
        With app
            .Index = outData.AppInfoMini.Index
            .Name = outData.AppInfoMini.Name
            .IsBlank = Not outData.AppInfoMini.Entry  'エントリーしてなければ、Blankとする

            .ApplicationId = outData.AppInfoMini.AppType

            'OpenApiでは設定できないため。
            .UseScanSetting = True

            '---Basic
            .CommunicationType = outData.CommType
            .DataTransferType = outData.DataTransType
            .DataControlFileType = outData.DataControlFile
            .DataTerminateType = outData.DataTerminal
            .FunctionGroup = outData.FuncGroup

            '----Send
            .ServerSetting = setServerInfoToFramework(outData)
            .ApplicationAccess = setOpenApiInfoToFramework(outData)

            '----Fax
            .FaxSetting = setFaxInfoToFramework(outData.FaxSetup)

            setRootScreenToFramework(app, outData)
            setFirstScreenToFramework(app, outData)

            ' True only when the setup screen info type is GetSetupScrn, which
            ' setApplicationInfoToSdk writes back from this flag.
            .IsApplicationDynamic = (outData.SetupScrn.InfoGetType = eAppInfoGetType.GetSetupScrn)
        End With
    End Sub

#Region "Setting Item"
    ''' <summary>
    ''' If the device's selection list contains this choice's schema, marks the choice available and
    ''' takes the device's display name for it. Choices absent from the device selection keep their
    ''' earlier state.
    ''' </summary>
    Private Sub setAvailableChoiceData(ByVal choice As ChoiceItem, ByRef outData As cSetupItem)
        Dim i As Integer = 0
        For i = 0 To outData.SelectInfo.SelectionNum - 1
            If choice.Schema.Equals(outData.SelectInfo.Selection(i).Schema) Then
                With choice
                    .Available = True
                    .Name = outData.SelectInfo.Selection(i).Name
                    .Schema = outData.SelectInfo.Selection(i).Schema
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces item.Choices with the device's choice list for the schema, after marking which of
    ''' those choices the setup item offers.
    ''' </summary>
    Private Sub setSelectItemData(ByVal item As SelectTypeItem, ByRef outData As cSetupItem)
        Dim choiceList As ChoiceItemList = Me.getChoiceList(outData)
        Dim i As Integer = 0
        For i = 0 To choiceList.Count - 1
            '---選択可能かどうか
            Me.setAvailableChoiceData(choiceList.Item(i), outData)
        Next
        item.Choices = choiceList
    End Sub

    ''' <summary>
    ''' Maps a device date/time item to the framework. A Type other than the three listed leaves
    ''' DisplayType at its default. DefaultDisplayDeviceTime is True only when the device default is
    ''' Message.
    ''' </summary>
    Private Function setDateTimeItemToFramework(ByVal outData As cSetupItem) As DateTimeTypeItem
        Dim DateTimeItem As New DateTimeTypeItem
        With DateTimeItem
            Select Case outData.DateTimeInfo.Type
                Case eDateTimeInfoType.typeDateAndTime
                    .DisplayType = DateTimeDisplayFormatTypes.DisplayDateAndTime
                Case eDateTimeInfoType.typeDateOnly
                    .DisplayType = DateTimeDisplayFormatTypes.DisplayDateOnly
                Case eDateTimeInfoType.typeTimeOnly
                    .DisplayType = DateTimeDisplayFormatTypes.DisplayTimeOnly
            End Select

            .DefaultDisplayDeviceTime = (outData.DateTimeInfo.Default = eDateTimeInfoDefault.Message)
            .Message = outData.DateTimeInfo.Message
            .ItemType = outData.UI

        End With
        Return DateTimeItem
    End Function
    ''' <summary>
    ''' Copies the numeric limits and text straight across. OutputFormat takes the SDK OutputType
    ''' and OutputType takes InvalidCondition, the same pairing setStringItemToFramework uses.
    ''' </summary>
    Private Function setNumberItemToFramework(ByVal outData As cSetupItem) As NumberTypeItem
        Dim Num As New NumberTypeItem
        With Num
            .DefaultValue = outData.NumericInfo.Default
            .MaxValue = outData.NumericInfo.MaximumNum
            .MinValue = outData.NumericInfo.MinimumNum
            .InvalidValue = outData.NumericInfo.InvalidValue
            .Message = outData.NumericInfo.Message
            .ItemType = outData.UI
            .DisplayType = outData.NumericInfo.ShowType
            .OutputFormat = outData.NumericInfo.OutputType
            .OutputType = outData.NumericInfo.InvalidCondition
        End With
        Return Num
    End Function

    ''' <summary>
    ''' Builds a select item. Auth, Dlvr and HFP take their choices from the device lists and get a
    ''' default position recomputed against them. Any other schema copies each selection in order,
    ''' all marked available, and keeps SelectInfo.Default unchanged. For example, selections A and
    ''' B with Default 2 give choices A, B and DefaultIndex 2.
    ''' </summary>
    Private Function setSelectItemToFramework(ByVal outData As cSetupItem) As SelectTypeItem
        Dim selItem As New SelectTypeItem
        Dim i As Integer = 0
        Dim choice As ChoiceItem

        With selItem
            .Message = outData.SelectInfo.Message
            .ItemType = outData.UI

            Select Case outData.ThisSchema
                Case "Auth", "Dlvr", "HFP" '特別処理が必要だもの
                    setSelectItemData(selItem, outData)
                    selItem.DefaultIndex = Me.getSelectItemDefaultIndex(outData)

                Case Else
                    For i = 0 To outData.SelectInfo.SelectionNum - 1
                        choice = New ChoiceItem
                        With choice
                            .Available = True
                            .Name = outData.SelectInfo.Selection(i).Name
                            .Schema = outData.SelectInfo.Selection(i).Schema
                            .OutputType = outData.SelectInfo.Selection(i).ValidItem
                        End With
                        .Choices.Add(choice)
                    Next
                    selItem.DefaultIndex = outData.SelectInfo.Default

            End Select
        End With
        Return selItem
    End Function

    ''' <summary>
    ''' Copies the string limits and text straight across, with the same OutputType and OutputFormat
    ''' pairing as setNumberItemToFramework.
    ''' </summary>
    Private Function setStringItemToFramework(ByVal outData As cSetupItem) As StringTypeItem
        Dim str As New StringTypeItem
        With str
            .DefaultValue = outData.StringInfo.Default
            .MaxLength = outData.StringInfo.MaximumLength
            .MinLength = outData.StringInfo.MinimumLength
            .Message = outData.StringInfo.Message
            .DisplayType = outData.StringInfo.ShowType
            .OutputType = outData.StringInfo.InvalidCondition
            .OutputFormat = outData.StringInfo.OutputType
            .KeyboardType = outData.StringInfo.KeyboardType
            .ItemType = outData.UI

        End With
        Return str
    End Function

#End Region

#End Region

#Region "Fax"

    ''' <summary>
    ''' Writes the button name and default index held by appList to the device. Only a failure is
    ''' acted on, through errorHandler; success and busy do nothing, and the reply placed in
    ''' getDevice is not read.
    ''' </summary>
    Private Sub setDevicePanelSetting(ByVal appList As ApplicationList)
        Dim err As Integer = 0
        Dim getDevice As New cDevPanelDeviceSettingOPData
        Dim resType As Integer = 0
        Dim setDevice As New cDevPanelDeviceSettingIPData

        setDevice.DeviceSetting.FaxButtonName = appList.ButtonName
        setDevice.DeviceSetting.FaxDefaultSetting = appList.DefaultIndex
        resType = Me.dev.DevPanel_SetDeviceSetting(setDevice, getDevice, err)

        Select Case resType
            Case Me.dev.TYPE_FAIL
                Me.dev.errorHandler(err)

            Case Me.dev.TYPE_SUCCESS
            Case Me.dev.TYPE_MACHINE_BUSY
        End Select

    End Sub

    
    ''' <summary>
    ''' Converts the device fax setup. Each enable flag is copied as is, and each coded value goes
    ''' through its mapping function below.
    ''' </summary>
    Private Function setFaxInfoToFramework(ByVal getdata As cFaxSetup) As FaxSetupInformation
        Dim faxInfo As New FaxSetupInformation
        With faxInfo
            .FileFormatEnabled = getdata.FileFormEnable
            .FileFormat = setFileFormatToFramework(getdata.FileForm)

            .ResolutionEnabled = getdata.ResolutionFaxEnable
            .Resolution = setResolutionToFramework(getdata.ResolutionFax)
        End With
        Return faxInfo
    End Function

    ''' <summary>
    ''' Maps the device resolution code: 1 gives Standard, 2 Fine, 8 SuperFine and 16 UltraFine. Any
    ''' other code, such as 4, falls through to Standard.
    ''' </summary>
    Private Function setResolutionToFramework(ByVal resolution As Long) As FaxSetupResolutionTypes
        Select Case resolution
            Case 1
                Return FaxSetupResolutionTypes.Standard
            Case 2
                Return FaxSetupResolutionTypes.Fine
            Case 8
                Return FaxSetupResolutionTypes.SuperFine
            Case 16
                Return FaxSetupResolutionTypes.UltraFine
        End Select
        Return FaxSetupResolutionTypes.Standard
    End Function

    ''' <summary>
    ''' Maps the device file format code: 2 gives Tiff and 4 gives Pdf, and any other code also
    ''' gives Tiff.
    ''' </summary>
    Private Function setFileFormatToFramework(ByVal format As Long) As FileFormatTypes
        Select Case format
            Case 2
                Return FileFormatTypes.Tiff
            Case 4
                Return FileFormatTypes.Pdf
        End Select
        Return FileFormatTypes.Tiff
    End Function

    ''' <summary>
    ''' Unlike the fax path, resolution and colour are cast straight to the framework enums, so
    ''' their numeric values must match the device codes one to one.
    ''' </summary>
    Private Function setScanInfoToFramework(ByVal getdata As cScanSetup) As ScanSetupInformation
        Dim scanInfo As New ScanSetupInformation
        With scanInfo
            .FileFormat = setFileFormatToFramework(getdata.FileForm)
            .Resolution = CType(getdata.ResolutionScan, ScanSetupResolutionTypes)
            .ColorMode = CType(getdata.Color, ColorModeTypes)
        End With
        Return scanInfo
    End Function
#End Region


#Region "FirstScreen and RootScreen"

    ''' <summary>
    ''' Rebuilds the first setup screen and the RightFax notifications. Items tagged NQE, NQ, NPE,
    ''' NP, NEE, NE and NFE are not shown as panel items; they fold into the print, email and file
    ''' notifications. Every other item becomes a SetupItem whose value is built according to its UI
    ''' type. The notification list always holds three entries, in print, email, file order, with a
    ''' new default object for any not mentioned. PanelFirstScreen stays Nothing unless the first
    ''' screen is SetupScrn.
    ''' </summary>
    Private Sub setFirstScreenToFramework(ByVal app As ApplicationInformation, ByVal outData As cAppInfo)
        Dim eMailNotification As RightFaxNotification.EmailNotification
        Dim fileNotification As RightFaxNotification.FileNotification
        Dim printNotification As RightFaxNotification.PrintNotification
        Dim setupScreen As SetupChildScreen
        Select Case outData.FirstScreen
            Case eAppInfoFirstScreen.SetupScrn
                setupScreen = New SetupChildScreen
                Dim i As Integer = 0
                Dim item As SetupItemTypeBase
                For i = 0 To outData.SetupScrn.ItemNum - 1
                    Select Case outData.SetupScrn.SetUpItem(i).ThisSchema
                        Case "NQE"
                            printNotification = createPrintNotify(printNotification)
                            With printNotification
                                .UsePort = False
                                ' Default is 1-based, so Default 2 becomes Timing 1; every timing
                                ' tag below uses the same shift.
                                .Timing = outData.SetupScrn.SetUpItem(i).SelectInfo.Default - 1
                            End With
                        Case "NQ"
                            printNotification = createPrintNotify(printNotification)
                            With printNotification
                                ' NQE and NQ set UsePort to False, while NPE and NP set it to
                                ' True. Since all four update the same object, the last of them
                                ' processed decides UsePort.
                                .UsePort = False
                                .Parameter = outData.SetupScrn.SetUpItem(i).StringInfo.Default
                            End With
                        Case "NPE"
                            printNotification = createPrintNotify(printNotification)
                            With printNotification
                                .UsePort = True
                                .Timing = outData.SetupScrn.SetUpItem(i).SelectInfo.Default - 1
                            End With
                        Case "NP"
                            printNotification = createPrintNotify(printNotification)
                            With printNotification
                                .UsePort = True
                                ' NP carries a number, which is stored as text in the same
                                ' Parameter field that NQ fills from a string.
                                .Parameter = outData.SetupScrn.SetUpItem(i).NumericInfo.Default.ToString
                            End With
                        Case "NEE"
                            eMailNotification = createEmailNotify(eMailNotification)
                            eMailNotification.Timing = outData.SetupScrn.SetUpItem(i).SelectInfo.Default - 1
                        Case "NE"
                            eMailNotification = createEmailNotify(eMailNotification)
                            eMailNotification.ToAddress = outData.SetupScrn.SetUpItem(i).StringInfo.Default
                        Case "NFE"
                            ' Unlike print and email, the file notification is created anew each
                            ' time NFE appears, so only the last NFE item counts.
                            fileNotification = New RightFaxNotification.FileNotification
                            With fileNotification
                                .Enabled = True
                                .Timing = outData.SetupScrn.SetUpItem(i).SelectInfo.Default - 1
                            End With
                        Case Else
                            Select Case outData.SetupScrn.SetUpItem(i).UI
                                Case eSetupItemUI.typeString
                                    item = Me.setStringItemToFramework(outData.SetupScrn.SetUpItem(i))
                                Case eSetupItemUI.typeNumeric
                                    item = Me.setNumberItemToFramework(outData.SetupScrn.SetUpItem(i))
                                Case eSetupItemUI.typeDateTime
                                    item = Me.setDateTimeItemToFramework(outData.SetupScrn.SetUpItem(i))
                                Case eSetupItemUI.typeSelect
                                    item = Me.setSelectItemToFramework(outData.SetupScrn.SetUpItem(i))
                            End Select
                            Dim panelItem As New SetupItem
                            With panelItem
                                .OperationType = outData.SetupScrn.SetUpItem(i).Show
                                .Text = outData.SetupScrn.SetUpItem(i).Title
                                .TagName = outData.SetupScrn.SetUpItem(i).ThisSchema
                                .Enabled = True
                                .Value = item
                            End With
                            setupScreen.Items.Add(panelItem)
                    End Select
                Next
            Case eAppInfoFirstScreen.FaxInfo

            Case eAppInfoFirstScreen.ScanInfo

        End Select
        Dim notifyInfos As New RightFaxNotification.NotificationInformationList
        If IsNothing(printNotification) Then
            printNotification = New RightFaxNotification.PrintNotification
        End If
        If IsNothing(eMailNotification) Then
            eMailNotification = New RightFaxNotification.EmailNotification
        End If
        If IsNothing(fileNotification) Then
            fileNotification = New RightFaxNotification.FileNotification
        End If
        notifyInfos.Add(printNotification)
        notifyInfos.Add(eMailNotification)
        notifyInfos.Add(fileNotification)

        app.PanelFirstScreen = setupScreen
        app.RightFaxNotifications = notifyInfos
    End Sub

#Region "Root Screen"
    ''' <summary>
    ''' Rebuilds the panel root screen. appAddrScrn gives a single ChildScreen, and appAddrRoot
    ''' gives a RootScreen with one child per AppAddrScrn entry. Any other root kind leaves
    ''' PanelRootScreen untouched. setApplicationInfoToSdk reverses this by testing which of the two
    ''' types is present.
    ''' </summary>
    Private Sub setRootScreenToFramework(ByVal app As ApplicationInformation, ByVal outData As cAppInfo)
        Dim childScreen As ChildScreen
        Dim root As RootScreen
        Dim i As Integer = 0
        Select Case outData.RootScrn
            Case eAppInfoRootScrn.appAddrScrn
                childScreen = New ChildScreen
                With childScreen
                    .Index = outData.AppAddrScrn.Index
                    .Name = outData.AppAddrScrn.ButtonName
                    .Title = outData.AppAddrScrn.Title
                End With
                app.PanelRootScreen = childScreen

            Case eAppInfoRootScrn.appAddrRoot
                root = New RootScreen
                With root
                    ' ButtonCount comes from CategoryNum, while the children are built from the
                    ' length of the AppAddrScrn array, so the two are taken independently.
                    .ButtonCount = outData.AppAddrRoot.CategoryNum
                    .Title = outData.AppAddrRoot.RootTitle
                    For i = 0 To outData.AppAddrRoot.AppAddrScrn.Length - 1
                        childScreen = New ChildScreen
                        With childScreen
                            .Index = outData.AppAddrRoot.AppAddrScrn(i).Index
                            .Name = outData.AppAddrRoot.AppAddrScrn(i).ButtonName
                            .Title = outData.AppAddrRoot.AppAddrScrn(i).Title
                        End With
                        .ChildScreens.Add(childScreen)
                    Next
                End With
                app.PanelRootScreen = root
        End Select

    End Sub

#End Region
#End Region

#Region "Save"
    ''' <summary>
    ''' Writes every slot of apps in one locked session: the fax button name and default index, each
    ''' application that is not blank at its Index, and a delete for a slot that is blank now but
    ''' held an application in initList (the list as read before editing). A refused lock throws
    ''' DeviceLockFailedException.
    ''' </summary>
    Public Overrides Sub SaveAll(ByVal apps As System.Collections.CollectionBase, ByVal condition As ISaveCondition, ByVal initList As System.Collections.CollectionBase)
        ' CType requires both collections to be ApplicationLists; initList is indexed slot by slot
        ' alongside apps.
        Dim appList As ApplicationList = CType(apps, ApplicationList)
        Dim initApps As ApplicationList = CType(initList, ApplicationList)
        Dim ipData As cDevPanelSetAppScreenIPData
        Dim opData As cDevPanelSetAppScreenOPData
        Dim euNo As Integer = 0
        Dim i As Integer = 0
        Dim lockParam As New DeviceLockParameterBase
        ' saveApp uses the same LockTimeOut of 5.
        lockParam.LockTimeOut = 5

        Me.dev.ConnectDevice()
        Try
            Me.dev.loginDevice(Me.ope)
            Try
                ' Unlike AddressRegistration, a refused lock throws with the device's last error
                ' details. The outer Finally blocks still log out and disconnect, and no unlock is
                ' sent because its Try has not been entered.
                If Not Me.dev.EnterDeviceLock(lockParam).Result Then
                    Throw New DeviceLockFailedException(Me.dev.getLastOpenApiErrorDetails())
                End If
                Try
                    ' The fax button settings are written first, inside the lock.
                    setDevicePanelSetting(appList)
                    For i = 0 To appList.Count - 1
                        If Not appList(i).IsBlank Then
                            ' The cast requires condition to be an AutoSaveCondition.
                            ipData = setApplicationInfoToSdk(appList(i), CType(condition, AutoSaveCondition))
                            If Me.dev.DevPanel_SetAppScreen(ipData, opData, euNo) = Me.dev.TYPE_FAIL Then
                                Me.dev.errorHandler(euNo)
                            End If
                        ElseIf i < initApps.Count AndAlso Not initApps(i).IsBlank Then
                            ' delApp runs inside this session's login and lock.
                            delApp(appList(i).Index)
                        End If
                    Next
                Finally
                    Me.dev.ExitDeviceLock(New ExitLockParameterBase)
                End Try
            Finally
                Me.dev.logoutDevice(euNo)
            End Try
        Finally
            Me.dev.disconnectDevice(euNo)
        End Try
    End Sub

    ''' <summary>
    ''' Saves one application in its own connected, logged-in, locked session and returns the device
    ''' result code from DevPanel_SetAppScreen. A refused lock returns 0, and the Finally blocks
    ''' still send the unlock, log out and disconnect. A failure goes to errorHandler before its
    ''' code is returned.
    ''' </summary>
    Protected Overrides Function saveApp(ByVal app As ApplicationBasicInformation, ByVal condition As ISaveCondition) As Integer
        Me.dev.ConnectDevice()

        Dim setApp As ApplicationInformation = CType(app, ApplicationInformation)
        Dim saveCondi As AutoSaveCondition = CType(condition, AutoSaveCondition)

        Dim euNo As Integer = 0
        Dim ipData As cDevPanelSetAppScreenIPData
        Dim opData As cDevPanelSetAppScreenOPData
        Dim i As Integer = -1
        Dim lockParam As New DeviceLockParameterBase

        Try
            Me.dev.loginDevice(Operation)
            Try
                ' Conversion happens before the lock is requested, so an exception thrown while
                ' converting arises before any lock is taken.
                ipData = setApplicationInfoToSdk(setApp, saveCondi)

                lockParam.LockTimeOut = 5

                With CType(Me.dev.EnterDeviceLock(lockParam), OpenApiPh3ResultBase)
                    If .Result = False Then
                        Return 0
                    End If

                    i = Me.dev.DevPanel_SetAppScreen(ipData, opData, euNo)

                    Select Case i
                        Case Me.dev.TYPE_FAIL
                            Me.dev.errorHandler(euNo)
                        Case Me.dev.TYPE_SUCCESS
                        Case Me.dev.TYPE_MACHINE_BUSY
                    End Select

                End With

            Finally
                ' Logout runs whether or not ExitDeviceLock reports success.
                Me.dev.ExitDeviceLock(New ExitLockParameterBase)
                Me.dev.logoutDevice(euNo)
            End Try
        Finally
            Me.dev.disconnectDevice(euNo)
        End Try
        Return i
    End Function

    ''' <summary>
    ''' Builds the SDK save record from a framework application, the reverse of
    ''' setApplicationInfoToFramework. Entry is always True, manual setup is on, the version is
    ''' OPENAPI_VERSION, and the creation condition comes from condi. The root kind is chosen by the
    ''' runtime type of PanelRootScreen, falling back to appNoScrn for Nothing or any other type.
    ''' </summary>
    Private Function setApplicationInfoToSdk(ByVal appli As ApplicationInformation, ByVal condi As AutoSaveCondition) As cDevPanelSetAppScreenIPData
        Dim ipData As New cDevPanelSetAppScreenIPData

        ipData.AppInfo.AppInfoMini.Name = appli.Name
        ipData.AppInfo.AppInfoMini.Entry = True
        ipData.AppInfo.AppInfoMini.Index = appli.Index
        ipData.AppInfo.AppInfoMini.AppType = appli.ApplicationId
        If appli.IsApplicationDynamic Then
            ipData.AppInfo.SetupScrn.InfoGetType = eAppInfoGetType.GetSetupScrn
        Else
            ipData.AppInfo.SetupScrn.InfoGetType = eAppInfoGetType.NotGetSetupScrn
        End If
        ipData.AppInfo.Version = OPENAPI_VERSION
        ipData.AppInfo.CommType = appli.CommunicationType
        ipData.AppInfo.DataTransType = appli.DataTransferType
        ipData.AppInfo.DataControlFile = appli.DataControlFileType
        ipData.AppInfo.DataTerminal = appli.DataTerminateType
        ipData.AppInfo.FuncGroup = appli.FunctionGroup
        ipData.AppInfo.ManuSetup = True
        ipData.CreateCondition = setSaveCondition(condi)

        If TypeOf appli.PanelRootScreen Is ChildScreen Then
            ipData.AppInfo.RootScrn = eAppInfoRootScrn.appAddrScrn
        ElseIf TypeOf appli.PanelRootScreen Is RootScreen Then
            ipData.AppInfo.RootScrn = eAppInfoRootScrn.appAddrRoot
        Else
            ipData.AppInfo.RootScrn = eAppInfoRootScrn.appNoScrn
        End If

        Me.dev.setRootScreenToSdk(ipData, appli.PanelRootScreen)
        Me.dev.setFirstScreenToSdk(ipData, appli)

        ipData.AppInfo.TransFTP = setServerInfoToSdk(CType(appli.ServerSetting, FtpServerSetting))
        setServerInfoToOpenApi(appli)
        ipData.AppInfo.AppCommOpenAPI = setOpenApiLoginInfo(appli.ApplicationAccess)
        ipData.AppInfo.FaxSetup = Me.dev.setFaxInfoToSdk(appli.FaxSetting)

        Return ipData
    End Function

    ''' <summary>
    ''' Copies the caller's auto-save and overwrite flags into the device creation condition.
    ''' </summary>
    Private Function setSaveCondition(ByVal condi As AutoSaveCondition) As cComCreateCondition
        Dim createCondition As New cComCreateCondition
        createCondition.Auto = condi.IsAutoSave
        createCondition.OverWrite = condi.IsOverWrite
        Return createCondition
    End Function

#End Region

    ''' <summary>
    ''' Every application the device lists, of the kind asked for (static or dynamic), with the fax
    ''' button name and default index.
    ''' </summary>
    Protected Overrides Function getAllApp(ByVal appType As ApplicationTypes) As System.Collections.CollectionBase
        Me.dev.ConnectDevice()
        Dim App As ApplicationInformation
        Dim appList As New ApplicationList
        Dim err As Integer = 0
        Dim i As Integer = 0
        Dim ipData As cDevPanelGetAppScreenListIPData
        Dim opData As cDevPanelGetAppScreenListOPData

        Try
            Me.dev.loginDevice(Me.ope)
            Try
                ' Runs before the list query, so the button name and default index are filled in
                ' even when the list call fails or the machine is busy.
                getDevicePanelSetting(appList)
                ' Only applications in the Scan function group are listed.
                ipData.FuncGroup = eComDevPanelFuncGroup.Scan
                Select Case Me.dev.DevPanel_GetAppScreenList(ipData, opData, err)
                    Case Me.dev.TYPE_FAIL
                        Me.dev.errorHandler(err)
                    Case Me.dev.TYPE_SUCCESS
                        For i = 0 To opData.List.ArraySize - 1
                            ' With allApp True, a missing-index failure reaches errorHandler like
                            ' any other error.
                            App = CType(Me.getSpecifyApp(opData.List.AppInfoMini(i).Index, True), ApplicationInformation)
                            ' AllApplication keeps every entry. Otherwise an entry is kept when
                            ' its dynamic flag equals whether DynamicApplication was asked for, so
                            ' any other requested type keeps the non-dynamic entries.
                            If appType = ApplicationTypes.AllApplication OrElse _
                                    App.IsApplicationDynamic = (appType = ApplicationTypes.DynamicApplication) Then
                                appList.Add(App)
                            End If
                        Next
                End Select
            Finally
                Me.dev.logoutDevice(err)
            End Try
        Finally
            Me.dev.disconnectDevice(err)
        End Try
        Return appList
    End Function

    ''' <summary>
    ''' Reads one application in a connected, logged-in session without taking the lock. Because
    ''' getSpecifyApp gets allApp False, an index the device reports as not found comes back as an
    ''' empty ApplicationInformation.
    ''' </summary>
    Protected Overrides Function getApp(ByVal Index As Integer) As ApplicationBasicInformation
        Me.dev.ConnectDevice()
        Dim euNo As Integer = 0

        Try
            Me.dev.loginDevice(Me.ope)
            Try
                ' The return value is computed before the Finally blocks log out and disconnect.
                Return CType(Me.getSpecifyApp(Index, False), ApplicationInformation)

            Finally
                Me.dev.logoutDevice(euNo)
            End Try
        Finally
            Me.dev.disconnectDevice(euNo)
        End Try
    End Function

    ''' <summary>
    ''' Returns one entry per slot from startIndex to endIndex inclusive, so the count is endIndex -
    ''' startIndex + 1, or zero when startIndex exceeds endIndex. Slots the device lists are fetched
    ''' in full; the rest are blank placeholders, as is every slot when the machine is busy. On
    ''' failure errorHandler runs, and the list carries only the panel settings.
    ''' </summary>
    Public Overrides Function GetApplicationList(ByVal startIndex As Integer, ByVal endIndex As Integer) As System.Collections.CollectionBase
        Me.dev.ConnectDevice()
        Dim App As ApplicationInformation
        Dim appList As New ApplicationList
        Dim err As Integer = 0
        Dim i As Integer = 0
        Dim ipData As cDevPanelGetAppScreenListIPData
        Dim opData As cDevPanelGetAppScreenListOPData
        Dim resType As Integer = -1

        Try
            Me.dev.loginDevice(Me.ope)
            Try
                getDevicePanelSetting(appList)

                ipData.FuncGroup = eComDevPanelFuncGroup.Scan
                resType = Me.dev.DevPanel_GetAppScreenList(ipData, opData, err)

                Select Case resType
                    Case Me.dev.TYPE_FAIL
                        Me.dev.errorHandler(err)

                    Case Me.dev.TYPE_SUCCESS
                        ' The table is keyed by device index so each slot needs only one lookup. A
                        ' duplicate index in the device list makes Hashtable.Add throw.
                        Dim entryIndexes As New Hashtable
                        For i = 0 To opData.List.ArraySize - 1
                            entryIndexes.Add(opData.List.AppInfoMini(i).Index, i)
                        Next
                        ' For example, the range 1 to 3 with the device listing 1 and 3 gives a
                        ' fetched entry, a blank one, then a fetched one.
                        For i = startIndex To endIndex
                            If entryIndexes.Contains(i) Then
                                App = CType(Me.getSpecifyApp(i, True), ApplicationInformation)
                            Else
                                App = New ApplicationInformation
                                App.IsBlank = True
                            End If
                            appList.Add(App)
                        Next

                    Case Me.dev.TYPE_MACHINE_BUSY
                        For i = startIndex To endIndex
                            App = New ApplicationInformation
                            App.IsBlank = True
                            appList.Add(App)
                        Next
                End Select

            Finally
                Me.dev.logoutDevice(err)
            End Try
        Finally
            Me.dev.disconnectDevice(err)
        End Try

        Return appList
    End Function
#End Region

#End Region

End Class
End Namespace
