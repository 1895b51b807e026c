/*
 * Request and result types of a device search. The request names the search methods as bits and
 * can add a category and product-name filter. It also carries the parameters each method needs
 * (broadcast address, SNMPv1 community, SNMPv3 user and context, ping address range and retries,
 * UPnP TTL), when results are reported, and a timeout. Each device found comes back as a
 * cDiscoveredDeviceInf, whose cConfiguration nests the device identity, the OpenAPI port and SSL
 * flag, and version data.
 */
using System;

namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
    /// <summary>Input of Discovery_Device_Inf.</summary>
    [Serializable]
    public struct cDiscoveryDeviceInfIPData
    {
        public cDiscoveryTarget DiscoveryTarget;
        public EnumReportTiming ReportTiming;
        /// <summary>
        /// Because this is an Int16, the longest wait is 32767. OpenApiSDKv3 reads the value as
        /// seconds and treats a negative value as 0.
        /// </summary>
        public Int16 Timeout;
    }

    /// <summary>
    /// DiscoveryType is a long so that the high bit plus the method bits stay positive. For SNMPv1
    /// ping and UPnP, 0x80000000 + 1 + 4 = 2147483653, which is above int.MaxValue; OpenApiSDKv3
    /// masks with 0x7FFFFFFF and is left with 5.
    /// </summary>
    [Serializable]
    public struct cDiscoveryTarget
    {
        /// <summary>Bit mask of the search methods (1 SNMPv1 ping, 2 SNMPv1 broadcast, 4 UPnP, 8 SNMPv3 ping, 16 SNMPv3 broadcast) plus &amp;H80000000.</summary>
        public long DiscoveryType;
        public EnumFiltering Filtering;
        /// <summary>
        /// OpenApiSDKv3 filters by the string only when this flag is true and FilteringString is
        /// non-empty. A device then has to contain the string in its product name, ignoring case.
        /// </summary>
        public bool FilteringFlag;
        public string FilteringString;
        public cSettingParameter SettingParameter;
    }

    [Serializable]
    public struct cSettingParameter
    {
        public cBroadcastParam Broadcast;
        public cSnmpParam Snmp;
        public cSnmp3Param Snmp3;
        public cPingParam Ping;
        public cUpnpParam Upnp;
    }

    [Serializable]
    public struct cBroadcastParam
    {
        public string Address;
    }

    [Serializable]
    public struct cSnmpParam
    {
        public string Community;
        public int Port;
    }

    [Serializable]
    public struct cSnmp3Param
    {
        public string ContextName;
        public int Port;
        public string UserName;
    }

    [Serializable]
    public struct cPingParam
    {
        public string StartAddress;
        public string EndAddress;
        public Int16 Retry;
    }

    [Serializable]
    public struct cUpnpParam
    {
        /// <summary>
        /// When the UPnP bit (4) is set, OpenApiSDKv3 treats any Ttl above 0 as reaching every
        /// device, with no address check.
        /// </summary>
        public Int16 Ttl;
    }

    /// <summary>One discovered device.</summary>
    [Serializable]
    public struct cDiscoveredDeviceInf
    {
        public string IPAddress;
        public string MacAddress;
        public bool SNMPv3Discovery;
        public cConfiguration Configuration;
    }

    [Serializable]
    public struct cConfiguration
    {
        public string TimeStamp;
        public cVersion Version;
        public cDeviceConfiguration DeviceConfiguration;
        public cOpenApiConfiguration OpenApiConfiguration;
        public cSupportVersionList SupportVersionList;
    }

    [Serializable]
    public struct cVersion
    {
        public string Implement;
        public Int16 Major;
        public Int16 Minor;
    }

    [Serializable]
    public struct cDeviceConfiguration
    {
        public cColor Color;
        public string CompanyName;
        public string ProductID;
        public string ProductName;
        public string SysName;
        public cDevSupportFunctionList SupportFunctionList;
    }

    [Serializable]
    public struct cColor
    {
    }

    [Serializable]
    public struct cOpenApiConfiguration
    {
        public int PortNo;
        public bool Ssl;
        public EnumOpenApiConfiguration Type;
    }

    [Serializable]
    public struct cDevSupportFunction
    {
        public eEnable Enable;
        public eDevSupportFunctionFunctionName FunctionName;
    }

    [Serializable]
    public struct cSupportVersion
    {
        public cOpenApiVersion OpenApiVersion;
        public cProtectionInfoVersion ProtectionInfoVersion;
        public cWsdlVersion WsdlVersion;
    }

    [Serializable]
    public struct cOpenApiVersion
    {
        public cImplementVersion ImplementVersion;
        public cComVersion ProtocolVersion;
    }

    [Serializable]
    public struct cProtectionInfoVersion
    {
        public bool Enable;
        public cImplementVersion ImplementVersion;
        public cComVersion ProtocolVersion;
    }

    [Serializable]
    public struct cWsdlVersion
    {
        public bool Enable;
        public cImplementVersion ImplementVersion;
        public cComVersion ProtocolVersion;
    }

    [Serializable]
    public struct cImplementVersion
    {
        public string Core;
        public string DeviceCustomize;
    }

    [Serializable]
    public struct cComVersion
    {
        public Int16 Major;
        public Int16 Minor;
    }
}
