/*
 * Request and answer pairs for the panel-application calls: list the applications of one function
 * group, read, write or delete one by slot index, read or write the fax button setting, and open
 * the manual scan setup editor. A listing returns cAppInfoMini summaries. A read or write moves a
 * full cAppInfo, which embeds the same summary and adds transfer, OpenAPI, fax and setup-screen
 * settings. cSetupScrn, cAddressList and their contents give their arrays fixed marshaled sizes;
 * the other array fields here have none.
 */
using System;
using System.Runtime.InteropServices;

namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
    // Panel application (DevPanel_*) data. The types that the cEventArgs_DevPanel_* classes copy
    // through unmanaged memory (cSetupScrn, cAddressList and what they hold) are sequential with
    // fixed-size arrays, so Marshal.SizeOf/StructureToPtr/PtrToStructure can take them.

    [Serializable]
    public struct cDevPanelGetAppScreenListIPData
    {
        /// <summary>
        /// A zeroed request holds 0, which eComDevPanelFuncGroup gives no name, so set Scan (1)
        /// explicitly. OpenApiSDKv3 compares this value as an int with each stored
        /// cAppInfo.FuncGroup, so Scan lists only the apps whose FuncGroup is 1.
        /// </summary>
        public eComDevPanelFuncGroup FuncGroup;
    }

    [Serializable]
    public struct cDevPanelGetAppScreenListOPData
    {
        public cAppInfoMiniList List;
    }

    [Serializable]
    public struct cAppInfoMiniList
    {
        /// <summary>
        /// OpenApiSDKv3 sets this to the number of entries it puts in AppInfoMini. The two are
        /// separate fields, so a list built by hand can disagree, and a loop bounded by
        /// AppInfoMini.Length cannot overrun.
        /// </summary>
        public int ArraySize;
        public cAppInfoMini[] AppInfoMini;
    }

    [Serializable]
    public struct cDevPanelGetAppScreenIPData
    {
        /// <summary>
        /// The slot key. OpenApiSDKv3 looks the app up by this number and fails with its not-found
        /// detail text when the slot is empty.
        /// </summary>
        public int Index;
    }

    [Serializable]
    public struct cDevPanelGetAppScreenOPData
    {
        public cAppInfo AppInfo;
    }

    [Serializable]
    public struct cDevPanelSetAppScreenIPData
    {
        public cAppInfo AppInfo;
        /// <summary>
        /// When the slot at AppInfo.AppInfoMini.Index is already taken, OpenApiSDKv3 refuses the
        /// write unless OverWrite is true. It does not read Auto.
        /// </summary>
        public cComCreateCondition CreateCondition;
    }

    [Serializable]
    public struct cDevPanelSetAppScreenOPData
    {
    }

    [Serializable]
    public struct cDevPanelDeleteAppScreenIPData
    {
        public int Index;
    }

    [Serializable]
    public struct cDevPanelDeviceSettingIPData
    {
        public cDevPanelDeviceSetting DeviceSetting;
    }

    [Serializable]
    public struct cDevPanelDeviceSettingOPData
    {
        public cDevPanelDeviceSetting DeviceSetting;
    }

    /// <summary>Fax button name and default fax setting of the panel.</summary>
    [Serializable]
    public struct cDevPanelDeviceSetting
    {
        public string FaxButtonName;
        public int FaxDefaultSetting;
    }

    [Serializable]
    public struct cDevPanelEditManuSetupScanIPData
    {
        public eComGUIDevType DevInfType;
        public cCommonGUIFlg CommonGUIFlg;
        /// <summary>
        /// OpenApiSDKv3 checks each of IPAddress, FileWSDL and FileXML only when it is non-empty,
        /// in that order, so a request with all three empty passes without any check.
        /// </summary>
        public string IPAddress;
        public string FileWSDL;
        public string FileXML;
    }

    [Serializable]
    public struct cCommonGUIFlg
    {
        /// <summary>SupportedLanguages value.</summary>
        public int Language;
        public string Title;
    }

    [Serializable]
    public struct cDevPanelEditManuSetupScanOPData
    {
    }

    [Serializable]
    public struct cComCreateCondition
    {
        public bool Auto;
        public bool OverWrite;
    }

    [Serializable]
    public struct cAbbrConfiguration
    {
    }

    /// <summary>One panel application.</summary>
    [Serializable]
    public struct cAppInfo
    {
        /// <summary>
        /// Assigning a cAppInfo copies its nested structs but not the arrays inside AppAddrRoot and
        /// SetupScrn. Both copies then share those arrays, so editing an element through one copy
        /// shows in the other.
        /// </summary>
        public cAppInfoMini AppInfoMini;
        public string Version;
        public int CommType;
        public int DataTransType;
        public int DataControlFile;
        public int DataTerminal;
        public int FuncGroup;
        public bool ManuSetup;
        public eAppInfoRootScrn RootScrn;
        public cAppAddrRoot AppAddrRoot;
        public cAppAddrScrn AppAddrScrn;
        public eAppInfoFirstScreen FirstScreen;
        public cSetupScrn SetupScrn;
        public cTransFTP TransFTP;
        public cAppCommOpenAPI AppCommOpenAPI;
        public cFaxSetup FaxSetup;
    }

    [Serializable]
    public struct cAppInfoMini
    {
        /// <summary>
        /// This is also the slot that OpenApiSDKv3.DevPanel_SetAppScreen stores the whole cAppInfo
        /// under, so changing it writes the app to a different slot.
        /// </summary>
        public int Index;
        public string Name;
        public bool Entry;
        public string AppType;
    }

    [Serializable]
    public struct cAppAddrRoot
    {
        public int CategoryNum;
        public string RootTitle;
        /// <summary>
        /// This array has no MarshalAs size, so Marshal.SizeOf and StructureToPtr cannot take
        /// cAppAddrRoot, and therefore cannot take cAppInfo either. The fixed-size sequential types
        /// below are the ones laid out for unmanaged copies.
        /// </summary>
        public cAppAddrScrn[] AppAddrScrn;
    }

    [Serializable]
    public struct cAppAddrScrn
    {
        public string ButtonName;
        public int Index;
        public string Title;
    }

    [Serializable]
    public struct cAppAddrIndexList
    {
    }

    /// <summary>
    /// SetUpItem always marshals as 32 inline items, whatever ItemNum holds, so allocate all 32
    /// before StructureToPtr. Each item nests a cSelectInfo with 16 inline cSelection entries, so
    /// one cSetupScrn carries 32 × 16 = 512 selections, each with two string pointers.
    /// </summary>
    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cSetupScrn
    {
        public eAppInfoGetType InfoGetType;
        public int ItemNum;
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 32)]
        public cSetupItem[] SetUpItem;
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cSetupItem
    {
        public int Index;
        /// <summary>
        /// By default a string field in a marshaled struct becomes a pointer to an ANSI copy that
        /// StructureToPtr allocates. Marshal.DestroyStructure has to free those copies before the
        /// block itself is freed, or they leak.
        /// </summary>
        public string Title;
        public string ThisSchema;
        /// <summary>SetupItemOperationType value.</summary>
        public int Show;
        public eSetupItemUI UI;
        public cStringInfo StringInfo;
        public cSelectInfo SelectInfo;
        public cDateTimeInfo DateTimeInfo;
        public cNumericInfo NumericInfo;
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cStringInfo
    {
        public string Default;
        public int MaximumLength;
        public int MinimumLength;
        public string Message;
        public eStringInfoShowType ShowType;
        public eStringInfoInvalidCondition InvalidCondition;
        public int OutputType;
        public int KeyboardType;
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cSelectInfo
    {
        /// <summary>1-based index of the default selection.</summary>
        public int Default;
        public int SelectionNum;
        public string Message;
        public eSelectInfoInvalidCondition InvalidCondition;
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 16)]
        public cSelection[] Selection;
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cSelection
    {
        public int Index;
        public string Name;
        public string Schema;
        /// <summary>ChoiceOutputTypes value.</summary>
        public int ValidItem;
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cDateTimeInfo
    {
        public string Message;
        public eDateTimeInfoType Type;
        public eDateTimeInfoInvalidCondition InvalidCondition;
        public eDateTimeInfoDefault Default;
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cNumericInfo
    {
        public int Default;
        public int MaximumNum;
        public int MinimumNum;
        public int InvalidValue;
        public string Message;
        public eNumericInfoShowType ShowType;
        public eNumericInfoInvalidCondition InvalidCondition;
        public int OutputType;
    }

    [Serializable]
    public struct cTransFTP
    {
        public string ID;
        public string Password;
        public string DataTxAddress;
        public int Port;
        public bool Anonymous;
        public bool Passive;
        public bool Proxy;
        public eTransFTPCertificationType CertificationType;
        public eTransFTPHostType HostType;
        public eTransFTPCertification Certification;
        public eTransFTPCertificationType1 CertificationType1;
    }

    [Serializable]
    public struct cAppCommOpenAPI
    {
        public string IP;
        public string ID;
        public string Password;
        public int Port;
        /// <summary>FromDeviceLoginTypes value.</summary>
        public int Certification;
        public eAppCommOpenAPICertificationType CertificationType;
    }

    /// <summary>
    /// Without MarshalAs, a bool marshals as a 4-byte Win32 BOOL and a long aligns to 8 bytes. The
    /// fields therefore sit at offsets 0, 8, 16 and 24, and Marshal.SizeOf gives 32.
    /// </summary>
    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cFaxSetup
    {
        /// <summary>
        /// FileForm holds an eFileFormType value, but that enum is int-based, so it needs an
        /// explicit cast both ways; for example, (long)eFileFormType.FILEFORMTYPE_PDFH stores 4.
        /// </summary>
        public bool FileFormEnable;
        /// <summary>eFileFormType value.</summary>
        public long FileForm;
        public bool ResolutionFaxEnable;
        /// <summary>eResolutionType value.</summary>
        public long ResolutionFax;
    }

    /// <summary>
    /// The same bool rule applies here: the fields sit at offsets 0, 8, 16, 20, 24 and 28, and
    /// Marshal.SizeOf gives 32.
    /// </summary>
    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cScanSetup
    {
        public bool FileFormEnable;
        public long FileForm;
        public bool ResolutionScanEnable;
        /// <summary>ScanSetupResolutionTypes value.</summary>
        public int ResolutionScan;
        public bool ColorEnable;
        /// <summary>ColorModeTypes value.</summary>
        public int Color;
    }

    /// <summary>Addresses the panel asks for (cEventArgs_DevPanel_RequestAddrList).</summary>
    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cAddressList
    {
        /// <summary>
        /// AddressCell marshals as 64 inline cells, whatever AddressNum says, and each cell embeds
        /// a 32-byte cFaxSetup and a 32-byte cScanSetup. Allocate all 64 cells before
        /// StructureToPtr.
        /// </summary>
        public int AddressNum;
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 64)]
        public cAddressCell[] AddressCell;
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cAddressCell
    {
        public int Identify;
        public string Name;
        public bool Setup;
        public cFaxSetup FaxSetup;
        public cScanSetup ScanSetup;
    }
}
