' Shows the device's scan manual-setup dialog through the SDK. Callers set a function group,
' setting data and an IDialogConfiguration, and code inside the assembly sets TargetDevice.
' showDlg then turns the configuration into an edit request, hands it to TargetDevice and maps the
' outcome to a DialogResult.
Imports DRADEVIO.Framework.Devices.PanelApplicationShared
Imports DRADEVIO.Framework.Devices.SetupDialogs
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.OpenApiSDKv3.Outer.Struct
Imports DRADEVIO.Framework.Devices.Mosel.PanelShared

Namespace PanelLinkApplications

Public Class SetupDialog : Inherits SettingDialogBase


#Region "Property"

    Private funcGroup As PanelFunctionGroup = PanelFunctionGroup.Scan
    Public Property FunctionGroup() As PanelFunctionGroup
        Get
            Return funcGroup
        End Get
        Set(ByVal Value As PanelFunctionGroup)
            funcGroup = Value
        End Set
    End Property

    Private setData As SetupInformationBase
    Public Property SettingData() As SetupInformationBase
        Get
            Return setData
        End Get
        Set(ByVal Value As SetupInformationBase)
            setData = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before showDlg runs, because showDlg calls methods on it without a null check.
    ''' </summary>
    Private dev As StandardModel
    Friend Property TargetDevice() As StandardModel
        Get
            Return dev
        End Get
        Set(ByVal Value As StandardModel)
            dev = Value
        End Set
    End Property

    Private config As IDialogConfiguration
    Public Property Configuration() As IDialogConfiguration
        Get
            Return config
        End Get
        Set(ByVal Value As IDialogConfiguration)
            config = Value
        End Set
    End Property

    Private devDefault As Boolean = False

#End Region


#Region "Overridable Method"

    Protected Overrides Function showDlg() As DRADEVIO.Framework.Devices.SetupDialogs.DialogResult


        ' edit is the request passed to the SDK call, and it is filled below from config.
        Dim edit As New cDevPanelEditManuSetupScanIPData
        Dim dataOP As New cDevPanelEditManuSetupScanOPData()
        Dim res As DialogResult
        Dim err As eComErrorCode


        'get configuration from Config
        If TypeOf config Is ConfigFromDeviceConnect Then
            Dim conf As ConfigFromDeviceConnect = CType(config, ConfigFromDeviceConnect)
            edit.DevInfType = eComGUIDevType.eComGUIDevTypeByName
            edit.CommonGUIFlg.Language = MyBase.Language
            edit.CommonGUIFlg.Title = MyBase.Title
        End If
        If TypeOf config Is ConfigFromIpAddress Then
            Dim conf As ConfigFromIpAddress = CType(config, ConfigFromIpAddress)
            edit.IPAddress = conf.DeviceAddress
        End If

        ' For example, a ConfigFromApplication with both paths set sends them as FileWSDL and
        ' FileXML, and IPAddress is not set here.
        If TypeOf config Is ConfigFromApplication Then
            Dim conf As ConfigFromApplication = CType(config, ConfigFromApplication)
            edit.FileWSDL = conf.WsdlFilePath
            edit.FileXML = conf.XmlFilePath
        End If


        ' On failure, the SDK error code goes to the device's own error handler instead of being
        ' thrown here. A failure it does not throw for is returned as Cancel.
        res = DialogResult.ResultOk
        If Not dev.DevPanel_EditManuSetup_Scan(edit, dataOP, err) Then
            dev.errorHandler(err)
            res = DialogResult.ResultCancel
        End If

        Return res
    End Function

#End Region

End Class

End Namespace
