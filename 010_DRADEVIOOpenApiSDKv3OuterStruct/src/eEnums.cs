/*
 * Enumerations for the struct fields and error codes of the OpenAPI calls. Several of them pin
 * their numbers to device codes, so renumbering a member breaks any stored int value. Some give a
 * second, upper-case name to the same value, and some define a single member. Where an enum gives
 * no name to 0, a default-initialised struct holds a value that has no name.
 */
using System;

namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
    /// <summary>Error codes of the SDK calls (0 = no error); the callers map them to exceptions.</summary>
    public enum eComErrorCode
    {
        /// <summary>
        /// The codes are sparse (2 to 5, 10, 13 and so on) and travel as the int errCode, so keep
        /// each number fixed. When no detail text is given, OpenApiSDKv3.Fail stores
        /// code.ToString() as the printer's last error, so renaming a member changes that text.
        /// </summary>
        Success = 0,
        NotSupport = 2,
        Timeout = 3,
        Parameter = 4,
        Connection = 5,
        OpenApi = 10,
        DeviceInfo = 13,
        AuthSetting = 14,
        OpenApiInfo = 15,
        AlreadyLogin = 20,
        PasswordError = 23,
        InvalidWsdl = 26,
        InvalidXml = 27,
        NotNeedUserCertification = 38,
        NotNeedAccountCertification = 39,
        NotLogin = 40,
        InvalidIpAddress = 44
    }

    public enum eEnable { Off }

    public enum eDevSupportFunctionFunctionName { None }

    public enum EnumOpenApiConfiguration { Off }

    /// <summary>Status kinds of cEventArgs_Event (0 to 8).</summary>
    public enum eStatusType { DeviceStatus, JobStatus, CounterInf, FeedTray, OutputTray, Adf, Platen, KeyDevice, JobTrace }

    /// <summary>Device category of a discovery; numbered as DeviceCategoryTypes.</summary>
    public enum EnumFiltering { AllDevice = 0, Printer = 1, Mfp = 2, Scanner = 3 }

    /// <summary>When discovery reports; numbered as DiscoverEventTypes.</summary>
    public enum EnumReportTiming { PerDevice = 0, CollectDevices = 1 }

    public enum eLoginType { LOGINTYPE_GENERAL }

    /// <summary>Function group of the panel; numbered as PanelFunctionGroup.</summary>
    public enum eComDevPanelFuncGroup { Scan = 1 }

    public enum eComGUIDevType { eComGUIDevTypeByName }

    /// <summary>
    /// Each value has two names. Enum.ToString on 1 may give either appAddrRoot or
    /// APPINFOROOTSCRN_TRUE, because .NET does not say which alias it picks, so compare values
    /// rather than names.
    /// </summary>
    public enum eAppInfoRootScrn
    {
        appNoScrn = 0,
        appAddrRoot = 1,
        appAddrScrn = 2,
        APPINFOROOTSCRN_NOTDEFINED = appNoScrn,
        APPINFOROOTSCRN_TRUE = appAddrRoot,
        APPINFOROOTSCRN_FALSE = appAddrScrn
    }

    /// <summary>
    /// APPINFOFIRSTSCREEN_TRUE is 0, the same as SetupScrn and as a zeroed field, so a new cAppInfo
    /// already holds SetupScrn.
    /// </summary>
    public enum eAppInfoFirstScreen
    {
        SetupScrn = 0,
        FaxInfo = 1,
        ScanInfo = 2,
        APPINFOFIRSTSCREEN_TRUE = SetupScrn
    }

    /// <summary>
    /// A zeroed cSetupScrn holds NotGetSetupScrn (0).
    /// </summary>
    public enum eAppInfoGetType { NotGetSetupScrn = 0, GetSetupScrn = 1 }

    /// <summary>UI kind of a setup item; numbered as ItemValueTypes (String, Number, DateTime, Choice).</summary>
    public enum eSetupItemUI
    {
        /// <summary>
        /// The upper-case names alias the first four members, so the values run only from 0 to 3; a
        /// zeroed cSetupItem holds typeString.
        /// </summary>
        typeString = 0,
        typeNumeric = 1,
        typeDateTime = 2,
        typeSelect = 3,
        SETUPITEM_TEXTBOX = typeString,
        SETUPITEM_NUMBERTEXTBOX = typeNumeric,
        SETUPITEM_DATETIME = typeDateTime,
        SETUPITEM_DROPDOWN = typeSelect
    }

    public enum eStringInfoShowType { STRINGINFOSHOWTYPE_FREE }

    public enum eStringInfoInvalidCondition { STRINGINFOINVALIDCONDITION_OUTPUTINVALIDCHAR }

    public enum eSelectInfoInvalidCondition { SELECTINFOINVALIDCONDITION_STRINGTOSPACE }

    public enum eNumericInfoShowType { NUMERICINFOSHOWTYPE_NUMERIC }

    public enum eNumericInfoInvalidCondition { NUMERICINFOINVALIDCONDITION_STRINGTOSPACE }

    public enum eDateTimeInfoType
    {
        typeDateAndTime = 0,
        typeDateOnly = 1,
        typeTimeOnly = 2,
        DATETIMEINFOTYPE_DATEANDTIME = typeDateAndTime,
        DATETIMEINFOTYPE_DATE = typeDateOnly,
        DATETIMEINFOTYPE_TIME = typeTimeOnly
    }

    /// <summary>
    /// Message and DATETIMEINFODEFAULT_DATETIMEDEVICEVALUE are the same value, 1, so Enum.GetName
    /// of 1 may return either name.
    /// </summary>
    public enum eDateTimeInfoDefault
    {
        DATETIMEINFODEFAULT_UNDEFINED = 0,
        Message = 1,
        DATETIMEINFODEFAULT_DATETIMEDEVICEVALUE = Message
    }

    public enum eDateTimeInfoInvalidCondition { DATETIMEINFOINVALIDCONDITION_STRINGTOSPACE }

    /// <summary>File formats as the device codes them (2 = TIFF, 4 = high-compression PDF).</summary>
    public enum eFileFormType { FILEFORMTYPE_TIFF = 2, FILEFORMTYPE_PDFH = 4 }

    /// <summary>Fax resolutions as the device codes them (1, 2, 8, 16).</summary>
    public enum eResolutionType { RESOLUTIONTYPE_STANDARD = 1, RESOLUTIONTYPE_FINE = 2, RESOLUTIONTYPE_SUPER = 8, RESOLUTIONTYPE_ULTRAFINE = 16 }

    public enum eTransFTPCertificationType { typeNone }

    public enum eTransFTPCertificationType1 { typeNone }

    public enum eTransFTPHostType { typeIPAddress }

    public enum eTransFTPCertification { typeNoCertification }

    /// <summary>
    /// The only member is 1, so a zeroed cAppCommOpenAPI holds 0, a value that has no name here.
    /// </summary>
    public enum eAppCommOpenAPICertificationType { typePasswordOnly = 1 }

    /// <summary>
    /// The members take 0 to 8 in order, with Other as 8. Inserting or reordering a member shifts
    /// the numbers that cAbbr.SearchKey stores.
    /// </summary>
    public enum eComSearchKey { ABC, DEF, GHI, JKL, MNO, PQRS, TUV, WXYZ, Other }

    /// <summary>
    /// Fax is 0, so a zeroed cAddressInfo has SendMode Fax.
    /// </summary>
    public enum eComSendMode { Fax, Email }

    public enum eComSendGroup { Normal }

    public enum eTargetAddressType { Normal }

    public enum eComLine { Line1 }

    public enum eComSide { Inside }

    public enum eUseReferLicence { NotUse }
}
