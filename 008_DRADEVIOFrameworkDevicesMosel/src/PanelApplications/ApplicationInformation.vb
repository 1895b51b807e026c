' Holds the settings of one panel application for a Mosel device and persists them through
' XmlSerializer. The settings cover communication, transfer, control-file and terminate types, a
' destination server, the first and root screens, and login, fax, scan and notification settings.
' SetDefaultParameter writes the fixed application ID and default types onto an instance.
' CloneSetting makes a deep copy: it copies every member shallowly, then replaces each settings
' object with its own clone. equalImple compares two instances member by member, with one shared
' rule for optional members that may be Nothing. SetDataStatus validates the name, then asks the
' server, notification list and first screen to update their own status, so those three must be
' assigned before it runs.
Imports System.Xml.Serialization
Namespace PanelApplications
    Public Class ApplicationInformation
        Inherits DRADEVIO.Framework.Devices.PanelCustomize.ApplicationBasicInformation
        Implements ICloneable
#Region "member valiant"
        ''' <summary>
        ''' Written to ApplicationId by SetDefaultParameter, the only place in this class that
        ''' assigns the ID.
        ''' </summary>
        Const APPLICATION_ID As String = "RfAppV1.0.0"
#End Region
#Region "Method(Public)"
        ''' <summary>
        ''' Set Communication Type
        ''' </summary>
        Public Property CommunicationType() As DRADEVIO.Framework.Devices.PanelApplicationShared.ApplicationCommunicationTypes
            Get
                Return comm
            End Get
            Set(ByVal value As DRADEVIO.Framework.Devices.PanelApplicationShared.ApplicationCommunicationTypes)
                comm = value
            End Set
        End Property
        ''' <summary>
        ''' Starts as FaxBoxPrint, the same value SetDefaultParameter writes, so a new instance and
        ''' a defaulted one agree here.
        ''' </summary>
        Private comm As DRADEVIO.Framework.Devices.PanelApplicationShared.ApplicationCommunicationTypes = PanelApplicationShared.ApplicationCommunicationTypes.FaxBoxPrint
        ''' <summary>
        ''' Set Data Transfer Type(Print Bmp/Table Bmp/Tiff/Jpeg/Pdf etc...)
        ''' </summary>
        Public Property DataTransferType() As DRADEVIO.Framework.Devices.PanelApplicationShared.ApplicationLargeDataTransferTypes
            Get
                Return transfer
            End Get
            Set(ByVal value As DRADEVIO.Framework.Devices.PanelApplicationShared.ApplicationLargeDataTransferTypes)
                transfer = value
            End Set
        End Property
        ''' <summary>
        ''' Starts as FileTransfer, matching the value SetDefaultParameter writes.
        ''' </summary>
        Private transfer As DRADEVIO.Framework.Devices.PanelApplicationShared.ApplicationLargeDataTransferTypes = PanelApplicationShared.ApplicationLargeDataTransferTypes.FileTransfer
        ''' <summary>
        ''' Set IP/FQDN or UNC path of transfer destination
        ''' </summary>
        <XmlElement(ElementName:="ServerInformation", Type:=GetType(DRADEVIO.Framework.Infrastructure.ServerInformationBase)), _
        XmlElement(ElementName:="FtpServer", Type:=GetType(DRADEVIO.Framework.Infrastructure.FtpServer)), _
        XmlElement(ElementName:="FtpServerSetting", Type:=GetType(FtpServerSetting))> _
        Public Property ServerSetting() As DRADEVIO.Framework.Infrastructure.ServerInformationBase
            Get
                Return server
            End Get
            Set(ByVal value As Framework.Infrastructure.ServerInformationBase)
                server = value
            End Set
        End Property
        ''' <summary>
        ''' Nothing until assigned. CloneSetting and equalImple both accept Nothing here, but
        ''' SetDataStatus calls into it directly, so it must be set before status checks.
        ''' </summary>
        Private server As DRADEVIO.Framework.Infrastructure.ServerInformationBase = Nothing
        ''' <summary>
        ''' Set Control File(.infor/SinglFile/No use etc...)
        ''' </summary>
        Public Property DataControlFileType() As DRADEVIO.Framework.Devices.PanelApplicationShared.ApplicationControlFileTypes
            Get
                Return cntrl
            End Get
            Set(ByVal value As DRADEVIO.Framework.Devices.PanelApplicationShared.ApplicationControlFileTypes)
                cntrl = value
            End Set
        End Property
        ''' <summary>
        ''' Starts as NoUsingControlFile, matching SetDefaultParameter.
        ''' </summary>
        Private cntrl As DRADEVIO.Framework.Devices.PanelApplicationShared.ApplicationControlFileTypes = PanelApplicationShared.ApplicationControlFileTypes.NoUsingControlFile
        ''' <summary>
        ''' Set Image File Transfer Terminate Type(No use/ Using Terminate page)
        ''' </summary>
        Public Property DataTerminateType() As DRADEVIO.Framework.Devices.PanelApplicationShared.ImageFileTransferTerminateTypes
            Get
                Return terminate
            End Get
            Set(ByVal value As DRADEVIO.Framework.Devices.PanelApplicationShared.ImageFileTransferTerminateTypes)
                terminate = value
            End Set
        End Property
        ''' <summary>
        ''' Starts as PrimaryFile, but SetDefaultParameter changes it to NoUseTerminalFile, so the
        ''' value depends on whether defaults were applied.
        ''' </summary>
        Private terminate As DRADEVIO.Framework.Devices.PanelApplicationShared.ImageFileTransferTerminateTypes = PanelApplicationShared.ImageFileTransferTerminateTypes.PrimaryFile
        ''' <summary>
        ''' Set First screen information of application
        ''' </summary>
        <XmlElement(ElementName:="FirstSetupChildScreen", Type:=GetType(SetupChildScreen)), _
        XmlElement(ElementName:="FirstRootScreen", Type:=GetType(DRADEVIO.Framework.Devices.Mosel.PanelShared.RootScreen)), _
        XmlElement(ElementName:="ChildScreen", Type:=GetType(DRADEVIO.Framework.Devices.Mosel.PanelShared.ChildScreen))> _
        Public Property PanelFirstScreen() As DRADEVIO.Framework.Devices.Mosel.PanelShared.PanelScreenBase
            Get
                Return firstScrn
            End Get
            Set(ByVal value As DRADEVIO.Framework.Devices.Mosel.PanelShared.PanelScreenBase)
                firstScrn = value
            End Set
        End Property
        ''' <summary>
        ''' No initializer, so it is Nothing until set; ElementFactory.setFixedElement requires it
        ''' to hold a SetupChildScreen.
        ''' </summary>
        Private firstScrn As DRADEVIO.Framework.Devices.Mosel.PanelShared.PanelScreenBase
        ''' <summary>
        ''' Set root screen information of the application
        ''' </summary>
        <XmlElement(ElementName:="SetupRootScreen", Type:=GetType(SetupRootScreen)), _
        XmlElement(ElementName:="RootSetupChildScreen", Type:=GetType(SetupChildScreen)), _
        XmlElement(ElementName:="RootRootScreen", Type:=GetType(DRADEVIO.Framework.Devices.Mosel.PanelShared.RootScreen))> _
        Public Property PanelRootScreen() As DRADEVIO.Framework.Devices.Mosel.PanelShared.PanelScreenBase
            Get
                Return rootScrn
            End Get
            Set(ByVal value As DRADEVIO.Framework.Devices.Mosel.PanelShared.PanelScreenBase)
                rootScrn = value
            End Set
        End Property
        ''' <summary>
        ''' Nothing until set. CloneSetting and equalImple treat Nothing as a valid value, and
        ''' SetDataStatus does not touch this member.
        ''' </summary>
        Private rootScrn As DRADEVIO.Framework.Devices.Mosel.PanelShared.PanelScreenBase
        ''' <summary>
        ''' Define the file type in hidden button when the file transfer types is option configuration.
        ''' </summary>
        ''' <remarks>This's property is MUST for only Rightfax Application Code, because it's printable and sendable by FAX.</remarks>
        Public Property FileTypeItemHidden() As FileItemTypes
            Get
                Return file
            End Get
            Set(ByVal value As FileItemTypes)
                [file] = value
            End Set
        End Property
        ''' <summary>
        ''' ElementFactory.setFixedElement converts this value with CInt and uses it as the default
        ''' index of the format choice list. That list holds TIFF, PDF and Native in that order, so
        ''' the enum's numeric values must line up with those positions.
        ''' </summary>
        Private [file] As FileItemTypes = FileItemTypes.Tiff
        ''' <summary>
        ''' Set/Get whether use Scan setting item.
        ''' </summary>
        ''' <remarks>
        ''' Because scan item uses library setting.
        ''' In Mosel workflow, scan exec is on the queue basis, library can coexist with other application.
        ''' Then Scan setting is protected in Library level, and other application's has no this item.
        ''' </remarks>
        Public Property UseScanSetting() As Boolean
            Get
                Return useScan
            End Get
            Set(ByVal value As Boolean)
                useScan = value
            End Set
        End Property
        ''' <summary>
        ''' False on construction; SetDefaultParameter turns it on.
        ''' </summary>
        Private useScan As Boolean = False
        ''' <summary>
        ''' Get/Set Application Login Information
        ''' </summary>
        Public Property ApplicationAccess() As PanelLinkApplications.ApplicationLoginInformation
            Get
                Return appLogin
            End Get
            Set(ByVal value As PanelLinkApplications.ApplicationLoginInformation)
                appLogin = value
            End Set
        End Property
        ''' <summary>
        ''' Created together with the instance, so CloneSetting, equalImple and ApplicationAccess
        ''' users call into it without a null check; assigning Nothing through the setter would make
        ''' those calls fail.
        ''' </summary>
        Private appLogin As New PanelLinkApplications.ApplicationLoginInformation
        Public Property FaxSetting() As DRADEVIO.Framework.Devices.Mosel.PanelShared.FaxSetupInformation
            Get
                Return fax
            End Get
            Set(ByVal value As DRADEVIO.Framework.Devices.Mosel.PanelShared.FaxSetupInformation)
                fax = value
            End Set
        End Property
        ''' <summary>
        ''' Created eagerly like the login settings; CloneSetting casts its Clone result back to
        ''' FaxSetupInformation.
        ''' </summary>
        Private fax As New DRADEVIO.Framework.Devices.Mosel.PanelShared.FaxSetupInformation
        Public Property ScanSetting() As DRADEVIO.Framework.Devices.Mosel.PanelShared.ScanSetupInformation
            Get
                Return scan
            End Get
            Set(ByVal value As DRADEVIO.Framework.Devices.Mosel.PanelShared.ScanSetupInformation)
                scan = value
            End Set
        End Property
        ''' <summary>
        ''' Created eagerly; CloneSetting casts its Clone result back to ScanSetupInformation.
        ''' </summary>
        Private scan As New DRADEVIO.Framework.Devices.Mosel.PanelShared.ScanSetupInformation
        ''' <summary>
        ''' Get/Set RightFax setting list
        ''' </summary>
        <XmlElement(GetType(DRADEVIO.Framework.Devices.Mosel.PanelApplications.RightFaxNotification.EmailNotification)), _
        XmlElement(GetType(DRADEVIO.Framework.Devices.Mosel.PanelApplications.RightFaxNotification.FileNotification)), _
        XmlElement(GetType(DRADEVIO.Framework.Devices.Mosel.PanelApplications.RightFaxNotification.PrintNotification))> _
        Public Property RightFaxNotifications() As DRADEVIO.Framework.Devices.Mosel.PanelApplications.RightFaxNotification.NotificationInformationList
            Get
                Return notifyList
            End Get
            Set(ByVal value As DRADEVIO.Framework.Devices.Mosel.PanelApplications.RightFaxNotification.NotificationInformationList)
                notifyList = value
            End Set
        End Property
        ''' <summary>
        ''' Created eagerly and then cloned, compared and status-checked without null checks.
        ''' </summary>
        Private notifyList As New RightFaxNotification.NotificationInformationList
        ''' <summary>
        ''' Get/Set data status
        ''' </summary>
        Public Property DataStatus() As DRADEVIO.Framework.Devices.ApplicationData.DataStatusTypes
            Get
                ' Returns the status field that appStatusCheck can set to InvalidData.
                Return state
            End Get
            Set(ByVal value As DRADEVIO.Framework.Devices.ApplicationData.DataStatusTypes)
                state = value
            End Set
        End Property
        ''' <summary>
        ''' Check Application status
        ''' </summary>
        Private Sub appStatusCheck()
            ' Blank applications skip validation and keep their current status.
            If IsBlank = False Then
                ' Valid names are 1 to 16 characters: a 16-character name passes, while an empty
                ' or a 17-character name marks the data InvalidData.
                If (Me.Name.Length = 0) OrElse (16 < Me.Name.Length) Then
                    ' This method only downgrades the status and never resets it to a valid value.
                    Me.state = DRADEVIO.Framework.Devices.ApplicationData.DataStatusTypes.InvalidData
                End If
            End If
        End Sub
#Region "Method(Public)"
        ''' <summary>
        ''' Set default parameters
        ''' Use in TEC select
        ''' </summary>
        Public Sub SetDefaultParameter()
            ' Overwrites only the members listed here; the screens, server, login, fax, scan and
            ' notification settings keep whatever they held.
            With Me
                .ApplicationId = APPLICATION_ID
                .IsApplicationDynamic = False
                .IsAddressDynamic = False
                .CommunicationType = DRADEVIO.Framework.Devices.PanelApplicationShared.ApplicationCommunicationTypes.FaxBoxPrint
                .DataTransferType = DRADEVIO.Framework.Devices.PanelApplicationShared.ApplicationLargeDataTransferTypes.FileTransfer
                .DataControlFileType = DRADEVIO.Framework.Devices.PanelApplicationShared.ApplicationControlFileTypes.NoUsingControlFile
                .DataTerminateType = DRADEVIO.Framework.Devices.PanelApplicationShared.ImageFileTransferTerminateTypes.NoUseTerminalFile
                .FunctionGroup = DRADEVIO.Framework.Devices.PanelApplicationShared.PanelFunctionGroup.Common
                .UseScanSetting = True
            End With
        End Sub
#End Region
        ''' <summary>
        ''' Instance property
        ''' </summary>
        ''' <remarks>
        ''' device dependent property
        ''' </remarks>
        <XmlIgnore()> _
        Public Tag As Object
        ''' <summary>
        ''' Setting data cloning
        ''' </summary>
        Public Function Clone() As ApplicationInformation
            ' Typed wrapper over CloneSetting; the cast holds because CloneSetting returns a
            ' memberwise copy of this instance.
            Return CType(CloneSetting(), ApplicationInformation)
        End Function
        Public Function CloneSetting() As Object Implements ICloneable.Clone
            ' MemberwiseClone first copies every field, including base-class fields, sharing all
            ' references, including Tag. The steps below then replace each settings object with
            ' its own clone, so edits to the copy do not reach the original.
            Dim temp As ApplicationInformation = CType(Me.MemberwiseClone, ApplicationInformation)
            With temp
                .ApplicationAccess = Me.ApplicationAccess.Clone
                ' Optional members are cloned only when set; a Nothing stays Nothing in the copy
                ' because MemberwiseClone already copied it.
                If IsNothing(Me.ServerSetting) = False Then
                    .ServerSetting = Me.ServerSetting.Clone
                End If
                If IsNothing(Me.PanelFirstScreen) = False Then
                    .PanelFirstScreen = Me.PanelFirstScreen.Clone
                End If
                ' The notification list, fax and scan settings are cloned without null checks
                ' because their fields are created at construction.
                .RightFaxNotifications = Me.RightFaxNotifications.Clone
                .FaxSetting = CType(Me.FaxSetting.Clone, Framework.Devices.Mosel.PanelShared.FaxSetupInformation)
                .ScanSetting = CType(Me.ScanSetting.Clone, Framework.Devices.Mosel.PanelShared.ScanSetupInformation)
                If IsNothing(Me.PanelRootScreen) = False Then
                    .PanelRootScreen = Me.PanelRootScreen.Clone
                End If
            End With
            Return temp
        End Function
#End Region
#Region "Method(Overrides)"
        ''' <summary>
        ''' Compares the settings this class adds and returns False at the first member that
        ''' differs. The cast assumes app is an ApplicationInformation.
        ''' </summary>
        Protected Overrides Function equalImple(ByVal app As DRADEVIO.Framework.Devices.PanelCustomize.ApplicationBasicInformation) As Boolean
            Dim creditApp As ApplicationInformation = CType(app, ApplicationInformation)
            With creditApp
                If .CommunicationType.Equals(Me.CommunicationType) = False Then
                    Return False
                End If
                If .DataControlFileType.Equals(Me.DataControlFileType) = False Then
                    Return False
                End If
                If .DataTerminateType.Equals(Me.DataTerminateType) = False Then
                    Return False
                End If
                If .DataTransferType.Equals(Me.DataTransferType) = False Then
                    Return False
                End If
                If .FunctionGroup.Equals(Me.FunctionGroup) = False Then
                    Return False
                End If
                If .UseScanSetting.Equals(Me.UseScanSetting) = False Then
                    Return False
                End If
                If .ApplicationAccess.Equals(Me.ApplicationAccess) = False Then
                    Return False
                End If
                ' Rule for optional members: when both sides are set, their Equals decides.
                ' Otherwise the Is test passes only if both are Nothing, because Nothing and a set
                ' object are never the same reference. For example, Nothing against Nothing counts
                ' as equal, while Nothing against an FtpServer returns False.
                If (Not (.ServerSetting Is Nothing) AndAlso Not (Me.ServerSetting Is Nothing)) Then
                    If .ServerSetting.Equals(Me.ServerSetting) = False Then
                        Return False
                    End If
                Else
                    If (Not (.ServerSetting Is Me.ServerSetting)) Then
                        Return False
                    End If
                End If
                If .FaxSetting.Equals(Me.FaxSetting) = False Then
                    Return False
                End If
                If .ScanSetting.Equals(Me.ScanSetting) = False Then
                    Return False
                End If
                If .RightFaxNotifications.Equals(Me.RightFaxNotifications) = False Then
                    Return False
                End If
                ' Same Nothing rule as for ServerSetting.
                If Not (.PanelFirstScreen Is Nothing) AndAlso Not (Me.PanelFirstScreen Is Nothing) Then
                    If .PanelFirstScreen.Equals(Me.PanelFirstScreen) = False Then
                        Return False
                    End If
                Else
                    If Not (.PanelFirstScreen Is Me.PanelFirstScreen) Then
                        Return False
                    End If
                End If
                ' Same Nothing rule again, for the root screen.
                If Not (.PanelRootScreen Is Nothing) AndAlso Not (Me.PanelRootScreen Is Nothing) Then
                    If .PanelRootScreen.Equals(Me.PanelRootScreen) = False Then
                        Return False
                    End If
                Else
                    If Not (.PanelRootScreen Is Me.PanelRootScreen) Then
                        Return False
                    End If
                End If
            End With
            Return True
        End Function
#End Region
#Region "method(Public)"
        ''' <summary>
        '''  Set status
        ''' </summary>
        Public Sub SetDataStatus()
            ' ServerSetting, RightFaxNotifications and PanelFirstScreen must all be non-null when
            ' this runs; PanelRootScreen takes no part in status checking.
            appStatusCheck()
            Me.ServerSetting.SetDataStatus()
            Me.RightFaxNotifications.SetDataStatus()
            Me.PanelFirstScreen.SetDataStatus()
        End Sub
#End Region
    End Class
End Namespace
