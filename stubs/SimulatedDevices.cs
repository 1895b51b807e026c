// Stands in for the printer vendor's SDK: the simulated printers behind the OpenAPI and SNMP stand-ins.
// The printers are read from the XML file named by the environment variable DRADEVIO_SIMULATED_DEVICES,
// or else from SimulatedDevices.xml beside this assembly. Their state lives in memory for the whole
// process and is shared by every SDK instance.
using System;
using System.Collections.Generic;
using System.IO;
using System.Xml;
using DRADEVIO.OpenApiSDKv3.Outer.Struct;

namespace DRADEVIO.Stubs
{
    public static class SimulatedDevices
    {
        public const string EnvironmentVariable = "DRADEVIO_SIMULATED_DEVICES";

        private static readonly object sync = new object();
        private static string loadedFile;
        private static List<SimulatedDevice> devices = new List<SimulatedDevice>();

        /// <summary>The device file in use: DRADEVIO_SIMULATED_DEVICES, else SimulatedDevices.xml beside the stub assembly.</summary>
        public static string FileName
        {
            get
            {
                string file = Environment.GetEnvironmentVariable(EnvironmentVariable);
                if (string.IsNullOrEmpty(file))
                {
                    file = Path.Combine(Path.GetDirectoryName(typeof(SimulatedDevices).Assembly.Location), "SimulatedDevices.xml");
                }
                return Path.GetFullPath(file);
            }
        }

        /// <summary>Every simulated printer (the file is read again when the file name changes).</summary>
        public static IList<SimulatedDevice> All
        {
            get
            {
                lock (sync)
                {
                    string file = FileName;
                    if (!string.Equals(file, loadedFile, StringComparison.Ordinal))
                    {
                        devices = Load(file);
                        loadedFile = file;
                    }
                    return devices.AsReadOnly();
                }
            }
        }

        /// <summary>The printer at that address, or null.</summary>
        public static SimulatedDevice Find(string ipAddress)
        {
            if (ipAddress == null) return null;
            foreach (SimulatedDevice dev in All)
            {
                if (string.Equals(dev.IPAddress, ipAddress.Trim(), StringComparison.OrdinalIgnoreCase)) return dev;
            }
            return null;
        }

        private static List<SimulatedDevice> Load(string file)
        {
            var list = new List<SimulatedDevice>();
            if (!File.Exists(file)) return list;
            var doc = new XmlDocument();
            doc.Load(file);
            foreach (XmlElement e in doc.DocumentElement.GetElementsByTagName("Device"))
            {
                var dev = new SimulatedDevice();
                dev.IPAddress = Text(e, "IPAddress");
                dev.MacAddress = Text(e, "MacAddress");
                dev.ProductID = Text(e, "ProductID");
                dev.ProductName = Text(e, "ProductName");
                dev.SysName = Text(e, "SysName");
                dev.SysDescr = Text(e, "SysDescr");
                dev.Location = Text(e, "Location");
                dev.CompanyName = Text(e, "CompanyName");
                dev.AdminPassword = Text(e, "AdminPassword");
                dev.OpenApiAccount = Text(e, "OpenApiAccount");
                dev.OpenApiPassword = Text(e, "OpenApiPassword");
                dev.Community = Text(e, "Community");
                dev.SnmpV3User = Text(e, "SnmpV3User");
                dev.SnmpV3Context = Text(e, "SnmpV3Context");
                dev.IsFax = Flag(e, "IsFax");
                dev.IsPrefixSuffix = Flag(e, "IsPrefixSuffix");
                dev.IsHdd = Flag(e, "IsHdd");
                int size;
                if (int.TryParse(Text(e, "AddressBookSize"), out size)) dev.AddressBookSize = size;
                list.Add(dev);
            }
            return list;
        }

        private static string Text(XmlElement e, string name)
        {
            XmlNode n = e[name];
            return n == null ? "" : n.InnerText.Trim();
        }

        private static bool Flag(XmlElement e, string name)
        {
            return string.Equals(Text(e, name), "true", StringComparison.OrdinalIgnoreCase);
        }
    }

    /// <summary>One simulated printer: its identity from the device file and its in-memory state.</summary>
    public class SimulatedDevice
    {
        // Identity (from the device file)
        public string IPAddress = "";
        public string MacAddress = "";
        public string ProductID = "";
        public string ProductName = "";
        public string SysName = "";
        public string SysDescr = "";
        public string Location = "";
        public string CompanyName = "";
        public string AdminPassword = "";
        public string OpenApiAccount = "";
        public string OpenApiPassword = "";
        public string Community = "";
        public string SnmpV3User = "";
        public string SnmpV3Context = "";
        public bool IsFax;
        public bool IsPrefixSuffix;
        public bool IsHdd;
        /// <summary>How many address-book entries the printer holds (AddressBookSize in the file; no limit when absent).</summary>
        public int AddressBookSize = int.MaxValue;

        // State shared by every SDK instance in the process (lock this object while using it)
        /// <summary>Panel application slots keyed by AppInfoMini.Index.</summary>
        public readonly SortedDictionary<int, cAppInfo> AppSlots = new SortedDictionary<int, cAppInfo>();
        public string FaxButtonName = "";
        public int FaxDefaultSetting;
        /// <summary>Address-book (abbreviated dial) entries keyed by AbbrNo.</summary>
        public readonly SortedDictionary<int, cAbbr> AddressBook = new SortedDictionary<int, cAbbr>();
        /// <summary>ErrorDetails of the last failed OpenAPI call.</summary>
        public string LastError = "";
        /// <summary>The SDK instance that holds the device lock, or null.</summary>
        public object LockOwner;
    }
}
