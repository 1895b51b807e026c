/*
 * One address-book entry to register, plus the create condition. cAbbr holds the entry number, a
 * name, a search-key group and a flag, then three branches: cSendConfiguration for the
 * destinations, cFaxConfiguration for fax line and send options, and cReferLicence for reference
 * permissions. Destinations come either as one cAddressInfo, whose mode structs hold a phone
 * number, an e-mail recipient, FTP options or a box ID, or as a cMultiAddressInfo, which carries
 * per-mode flags and list sizes.
 */
using System;

namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
    /// <summary>Input of Regist_Abbr: one address-book (abbreviated dial) entry.</summary>
    [Serializable]
    public struct cRegistAbbrIPData
    {
        /// <summary>
        /// OpenApiSDKv3.Regist_Abbr keys the book by Abbr.AbbrNo. It replaces an entry with the
        /// same number whatever CreateCondition says, and refuses a new number once the book holds
        /// its maximum count.
        /// </summary>
        public cAbbr Abbr;
        public cComCreateCondition CreateCondition;
    }

    [Serializable]
    public struct cRegistAbbrOPData
    {
    }

    [Serializable]
    public struct cAbbr
    {
        /// <summary>
        /// This is an Int16 key, so the highest value is 32767. cAddressInfo.AbbrNo has the same
        /// type, while GroupAbbrNo is an int, so a value converts to GroupAbbrNo implicitly but
        /// needs a cast the other way.
        /// </summary>
        public Int16 AbbrNo;
        public string Name;
        public eComSearchKey SearchKey;
        public bool WellUse;
        public cSendConfiguration SendConfiguration;
        public cFaxConfiguration FaxConfiguration;
        public cReferLicence ReferLicence;
    }

    [Serializable]
    public struct cReferLicence
    {
        public eUseReferLicence UseReferLicence;
        public int ReferGroupNo;
        public int ReferPossibleLevel;
    }

    [Serializable]
    public struct cSendConfiguration
    {
        public eComSendGroup SendGroup;
        public eTargetAddressType TargetAddressType;
        public cNotificationMode NotificationMode;
        public cEmailInfo EmailInfo;
        public cAddressInfo AddressInfo;
        public cMultiAddressInfo MultiAddressInfo;
    }

    [Serializable]
    public struct cNotificationMode
    {
        public bool Notification;
    }

    [Serializable]
    public struct cEmailInfo
    {
        public int ContentsNo;
        public int SubjectNo;
    }

    [Serializable]
    public struct cAddressInfo
    {
        public eComSendMode SendMode;
        public Int16 AbbrNo;
        public int GroupAbbrNo;
        public cFaxMode FaxMode;
        public cEmailMode EmailMode;
        public cFtpServerMode FtpServerMode;
        public cBoxMode BoxMode;
    }

    [Serializable]
    public struct cFaxMode
    {
        public string PhoneNumber;
    }

    [Serializable]
    public struct cEmailMode
    {
        public string To;
    }

    [Serializable]
    public struct cFtpServerMode
    {
        public int PortNo;
        public bool Proxy;
        public bool Anonymous;
        public bool Passive;
    }

    [Serializable]
    public struct cBoxMode
    {
        public int BoxID;
    }

    [Serializable]
    public struct cMultiAddressInfo
    {
        /// <summary>
        /// The flags in SendModeInfo are independent bools, so several modes can be set together;
        /// nothing here enforces just one.
        /// </summary>
        public cSendModeInfo SendModeInfo;
        public cMultiEmailMode EmailMode;
        public cAddressCount FtpServerModeList;
        public cAddressCount SmbModeList;
        public cBoxMode BoxMode;
        public cMultiFaxMode FaxMode;
        public cAddressCount AbbrNoList;
    }

    [Serializable]
    public struct cSendModeInfo
    {
        public bool Email;
        public bool Box;
        public bool Fax;
        public bool Smb;
        public bool Abbr;
        public bool GroupAbbr;
        public bool Ftp;
        public bool UniversalSend;
    }

    [Serializable]
    public struct cMultiEmailMode
    {
        public cAddressCount ToList;
    }

    [Serializable]
    public struct cMultiFaxMode
    {
        public cAddressCount PhoneNumberList;
    }

    /// <summary>Size of one list of a multi-address entry.</summary>
    [Serializable]
    public struct cAddressCount
    {
        public int ArraySize;
    }

    [Serializable]
    public struct cFaxConfiguration
    {
        public cFaxCommonMode FaxCommonMode;
        public cFaxSendMode FaxSendMode;
    }

    [Serializable]
    public struct cFaxCommonMode
    {
        public bool FaxCapability;
        public cCommLine CommLine;
        public bool Overseas;
        public bool Ecm;
        public bool V34Modem;
        public cInOutSide InOutSide;
        public int NumberOfOriginal;
        public bool Check;
    }

    [Serializable]
    public struct cCommLine
    {
        public eComLine Line;
        public bool Auto;
    }

    [Serializable]
    public struct cInOutSide
    {
        public bool Enable;
        public eComSide Side;
    }

    [Serializable]
    public struct cFaxSendMode
    {
        public bool QuickSend;
        public bool PasswordSend;
        public bool PollingSend;
        public bool FCode;
        public bool IdSend;
        public cTimer Timer;
    }

    [Serializable]
    public struct cTimer
    {
        public bool Enable;
        /// <summary>
        /// Hour and Minute are plain ints with no range check here, so a value such as 25:70 passes
        /// through unchanged.
        /// </summary>
        public cTimeAccessValue TimeAccessValue;
    }

    [Serializable]
    public struct cTimeAccessValue
    {
        public int Hour;
        public int Minute;
    }
}
