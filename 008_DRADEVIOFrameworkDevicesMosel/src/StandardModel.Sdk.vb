Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.OpenApiSDKv3.Outer.Struct

''' <summary>
''' The device session and the calls over the SDK: each DevPanel_* wrapper answers one of TYPE_FAIL,
''' TYPE_SUCCESS or TYPE_MACHINE_BUSY (or True/False), with the SDK error code in err, and
''' errorHandler turns an error code into the framework's exception.
''' </summary>
Partial Public Class StandardModel

    ''' <summary>
    ''' Answers of the DevPanel_* calls: failed (err holds the code), done, or the device is busy
    ''' with another session.
    ''' </summary>
    Friend Const TYPE_FAIL As Integer = 0
    Friend Const TYPE_SUCCESS As Integer = 1
    Friend Const TYPE_MACHINE_BUSY As Integer = 2

    ''' <summary>
    ''' Creates and initialises this device's own SDK instance; its session (connect, login, lock)
    ''' is separate from the factory's.
    ''' </summary>
    Public Sub New(ByVal resMan As Utilities.ResourceManagerWrapper)
        myResMan = resMan
        logger = New Logger.CNullLogger
        factory = PanelApplications.Factory.ElementFactory.CreatInstance(resMan)
        sdk = New OpenApiSDKv3.Outer.OpenApiSDKv3
        sdk.Initialize()
    End Sub

#Region "Session"
    Friend Sub loginDevice(ByVal ope As [Operator])
        doLogin(ope)
    End Sub

    ''' <summary>
    ''' The map of DeviceExplorer.errorHandler (007), with 10, a failed OpenAPI call, as an
    ''' OpenApiException; the message is the log text of errorMessage. A code not listed (0 among
    ''' them) returns without throwing.
    ''' </summary>
    Friend Sub errorHandler(ByVal errCode As Integer)
        If errCode <> eComErrorCode.Success Then
            throwError(errCode, errorMessage(errCode))
        End If
    End Sub

    Friend Shared Sub throwError(ByVal errCode As Integer, ByVal message As String)
        Select Case errCode
            Case eComErrorCode.Connection
                Throw New DeviceConnectException(message)
            Case eComErrorCode.Timeout
                Throw New DeviceConnectTimeOutException(message)
            Case eComErrorCode.Parameter
                Throw New InvalidConnectParameterException(message)
            Case eComErrorCode.OpenApi
                Throw New OpenApi.OpenApiException(message)
            Case eComErrorCode.OpenApiInfo
                Throw New OpenApi.OpenApiAccessFailureException(message)
            Case eComErrorCode.DeviceInfo
                Throw New DeviceInformationAccessFailureException(message)
            Case eComErrorCode.AuthSetting
                Throw New DeviceAuthenticationFailureException(message)
            Case eComErrorCode.PasswordError
                Throw New PasswordErrorException(message)
            Case eComErrorCode.NotSupport
                Throw New OpenApi.OpenApiNotSupportException(message)
            Case eComErrorCode.NotLogin
                Throw New NotLoginException(message)
            Case eComErrorCode.AlreadyLogin
                Throw New AlreadyLoginException(message)
            Case eComErrorCode.NotNeedUserCertification
                Throw New NotNeedUserCertificationException(message)
            Case eComErrorCode.NotNeedAccountCertification
                Throw New NotNeedAccountCertificationException(message)
            Case eComErrorCode.InvalidWsdl
                Throw New SetupDialogs.InvalidWsdlException(message)
            Case eComErrorCode.InvalidXml
                Throw New SetupDialogs.InvalidXmlException(message)
            Case eComErrorCode.InvalidIpAddress
                Throw New InvalidIpAddressException(message)
        End Select
    End Sub

    ''' <summary>
    ''' The SDK's details of the last failed call, or "" when there are none.
    ''' </summary>
    Friend Function getLastOpenApiErrorDetails() As String
        Dim lastErr As cLastOpenAPIError
        If sdk.Get_LastOpenAPIError(lastErr) AndAlso Not IsNothing(lastErr.ErrorDetails) Then
            Return lastErr.ErrorDetails
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Copies the SDK error code and the last OpenAPI error into ret; ret.Result is left as the
    ''' caller set it.
    ''' </summary>
    Friend Sub setErrInfo(ByVal ret As OpenApiPh3ResultBase, ByVal errCode As Integer)
        Dim lastErr As New OpenApiLastErrorResult
        ret.SdkErrorCode = errCode
        If errCode <> eComErrorCode.Success Then
            lastErr.Description = getLastOpenApiErrorDetails()
        End If
        ret.LastOpenApiError = lastErr
    End Sub

    ''' <summary>
    ''' Takes the device lock, waiting up to param.LockTimeOut seconds; Result is False when another
    ''' session keeps it.
    ''' </summary>
    Public Overrides Function EnterDeviceLock(ByVal param As DeviceLockParameterBase) As OpenApiResultBase
        Dim ret As New OpenApiPh3ResultBase
        Dim errCode As Integer = 0
        ret.Result = sdk.Enter_DeviceLock(param.LockTimeOut, errCode)
        setErrInfo(ret, errCode)
        Return ret
    End Function

    Public Overrides Function ExitDeviceLock(ByVal param As ExitLockParameterBase) As OpenApiResultBase
        Dim ret As New OpenApiPh3ResultBase
        Dim errCode As Integer = 0
        ret.Result = sdk.Exit_DeviceLock(errCode)
        setErrInfo(ret, errCode)
        Return ret
    End Function

    ''' <summary>
    ''' Hands the four panel requests to this device's events, the counterpart of endLink.
    ''' </summary>
    Protected Overrides Sub startLink(ByVal ope As [Operator], ByVal linkInfo As PanelLink.PanelLinkInformationBase)
        AddHandler sdk.PanelDisconnectCallback, AddressOf devPanelDisconnectRequest
        AddHandler sdk.PanelConnectCallback, AddressOf devPanelConnectRequest
        AddHandler sdk.PanelAddrCallback, AddressOf devPanelAddrRequest
        AddHandler sdk.PanelAddSetUpScnCallback, AddressOf devPanelAddSetUpRootRequest
    End Sub

    Protected Overrides Sub confirmLinkEnd(ByVal id As PanelLink.IPanelLinkId, ByVal ope As [Operator])
        endLink(ope, Nothing)
    End Sub
#End Region

#Region "Device information"
    ''' <summary>
    ''' Reads the general information of the device (logged in).
    ''' </summary>
    Public Sub Get_Device_General()
        Dim errCode As Integer = 0
        If Not sdk.Get_Device_General(errCode) Then
            errorHandler(errCode)
        End If
    End Sub

    ''' <summary>
    ''' The device has a fax unit.
    ''' </summary>
    Public Function getIsFax() As Boolean
        Return sdk.getIsFax()
    End Function

    ''' <summary>
    ''' The device dials with a prefix/suffix.
    ''' </summary>
    Public Function getIsPrefixSuffix() As Boolean
        Return sdk.getIsPrefixSuffix()
    End Function

    ''' <summary>
    ''' The device has a hard disk.
    ''' </summary>
    Public Function getIsHdd() As Boolean
        Return sdk.getIsHdd()
    End Function

    Friend Function Get_LastOpenAPIError(ByRef lastErr As cLastOpenAPIError) As Boolean
        Return sdk.Get_LastOpenAPIError(lastErr)
    End Function
#End Region

#Region "Panel applications"
    Friend Function DevPanel_GetAppScreenList(ByRef ipData As cDevPanelGetAppScreenListIPData, ByRef opData As cDevPanelGetAppScreenListOPData, ByRef err As Integer) As Integer
        Return sdk.DevPanel_GetAppScreenList(ipData, opData, err)
    End Function

    Friend Function DevPanel_GetAppScreen(ByRef ipData As cDevPanelGetAppScreenIPData, ByRef opData As cDevPanelGetAppScreenOPData, ByRef err As Integer) As Integer
        Return sdk.DevPanel_GetAppScreen(ipData, opData, err)
    End Function

    Friend Function DevPanel_SetAppScreen(ByRef ipData As cDevPanelSetAppScreenIPData, ByRef opData As cDevPanelSetAppScreenOPData, ByRef err As Integer) As Integer
        Return sdk.DevPanel_SetAppScreen(ipData, opData, err)
    End Function

    Friend Function DevPanel_DeleteAppScreen(ByRef ipData As cDevPanelDeleteAppScreenIPData, ByRef err As Integer) As Boolean
        Return sdk.DevPanel_DeleteAppScreen(ipData, err)
    End Function

    Friend Function DevPanel_GetDeviceSetting(ByRef opData As cDevPanelDeviceSettingOPData, ByRef err As Integer) As Integer
        Return sdk.DevPanel_GetDeviceSetting(opData, err)
    End Function

    Friend Function DevPanel_SetDeviceSetting(ByRef ipData As cDevPanelDeviceSettingIPData, ByRef opData As cDevPanelDeviceSettingOPData, ByRef err As Integer) As Integer
        Return sdk.DevPanel_SetDeviceSetting(ipData, opData, err)
    End Function

    Friend Function DevPanel_EditManuSetup_Scan(ByRef edit As cDevPanelEditManuSetupScanIPData, ByRef dataOP As cDevPanelEditManuSetupScanOPData, ByRef err As eComErrorCode) As Boolean
        Dim errCode As Integer = 0
        DevPanel_EditManuSetup_Scan = sdk.DevPanel_EditManuSetup_Scan(edit, dataOP, errCode)
        err = CType(errCode, eComErrorCode)
    End Function
#End Region

#Region "Address book"
    ''' <summary>
    ''' Registers one speed-dial entry. Nothing means it was registered; otherwise the result holds
    ''' the error, and RegistCount the index-th entry's position, the number registered before it.
    ''' </summary>
    Friend Function Regist_Abbr(ByRef ipData As cRegistAbbrIPData, ByRef opData As cRegistAbbrOPData, ByRef err As Integer, ByVal index As Integer) As SpeedDialRegistResult
        If sdk.Regist_Abbr(ipData, opData, err) Then
            Return Nothing
        End If
        Dim res As New SpeedDialRegistResult
        res.Result = False
        res.RegistCount = index
        setErrInfo(res, err)
        Return res
    End Function
#End Region

End Class
