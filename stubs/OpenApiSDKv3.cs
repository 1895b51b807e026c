// Stands in for the printer vendor's SDK: the OpenAPI class DRADEVIO.OpenApiSDKv3.Outer.OpenApiSDKv3
// (connect, login, panel applications, address book, device lock, discovery), answered by the
// simulated printers of DRADEVIO.Stubs.SimulatedDevices. Only the members the program calls are here.
// The state of a printer is shared by every instance; connection, login and lock are per instance.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Reflection;
using System.Threading;
using DRADEVIO.OpenApiSDKv3.Outer.Struct;
using DRADEVIO.Stubs;

namespace DRADEVIO.OpenApiSDKv3.Outer
{
    public delegate int DiscoveryCallbackEventHandler(object sender, cEventArgs_Discovery e);
    public delegate int PanelConnectCallbackEventHandler(object sender, cEventArgs_DevPanel_RequestConnect e);
    public delegate int PanelDisconnectCallbackEventHandler(object sender, cEventArgs_DevPanel_RequestDisconnect e);
    public delegate int PanelAddrCallbackEventHandler(object sender, cEventArgs_DevPanel_RequestAddrList e);
    public delegate int PanelAddSetUpScnCallbackEventHandler(object sender, cEventArgs_DevPanel_AddrSetupScrn e);

    public class OpenApiSDKv3
    {
        /// <summary>Answers of the DevPanel_* calls that report a result kind.</summary>
        public const int RESULT_FAIL = 0;
        public const int RESULT_SUCCESS = 1;
        public const int RESULT_MACHINE_BUSY = 2;

        private const string NotFoundSpecifiedID = "GeneralNotFoundSpecifiedID";
        private const string AlreadyExistSpecifiedID = "GeneralAlreadyExistSpecifiedID";
        private const string DeviceLocked = "GeneralDeviceLocked";
        private const string DeviceNotLocked = "GeneralDeviceNotLocked";
        private const string AddressBookFull = "GeneralOverMaxNumber";

        /// <summary>Raised on a search thread for the devices found, and last with SearchEnd = True.</summary>
        public event DiscoveryCallbackEventHandler DiscoveryCallback;
        public event PanelConnectCallbackEventHandler PanelConnectCallback;
        public event PanelDisconnectCallbackEventHandler PanelDisconnectCallback;
        public event PanelAddrCallbackEventHandler PanelAddrCallback;
        public event PanelAddSetUpScnCallbackEventHandler PanelAddSetUpScnCallback;

        /// <summary>The printer of the last Connect (kept after DisConnect for Get_LastOpenAPIError).</summary>
        private SimulatedDevice device;
        private bool connected;
        private bool loggedIn;

        public int Initialize()
        {
            device = null;
            connected = false;
            loggedIn = false;
            return 0;
        }

        #region Session

        /// <summary>Returns non-zero when connected; 0 with errCode on failure.</summary>
        public int Connect(ref cConnectionInf ConnectInf, ref cConnectOPData ConnectOPData, ref int errCode)
        {
            IPAddress address;
            if (ConnectInf.IPAddress == null || !IPAddress.TryParse(ConnectInf.IPAddress, out address))
            {
                errCode = (int)eComErrorCode.InvalidIpAddress;
                return 0;
            }
            SimulatedDevice dev = SimulatedDevices.Find(ConnectInf.IPAddress);
            if (dev == null)
            {
                // No printer answers at that address.
                errCode = (int)eComErrorCode.Connection;
                return 0;
            }
            device = dev;
            loggedIn = false;
            if (dev.OpenApiAccount.Length > 0 &&
                (ConnectInf.ComInf.UserName != dev.OpenApiAccount || ConnectInf.ComInf.Password != dev.OpenApiPassword))
            {
                connected = false;
                return Fail(ref errCode, eComErrorCode.AuthSetting);
            }
            connected = true;
            ConnectOPData.ComInf.ProductID = dev.ProductID;
            errCode = 0;
            return 1;
        }

        public bool DisConnect(ref int errCode)
        {
            if (!connected) return Fail(ref errCode, eComErrorCode.NotLogin) != 0;
            ReleaseLock();
            loggedIn = false;
            connected = false;
            errCode = 0;
            return true;
        }

        public bool Login(ref cLoginInf loginInf, ref cLoginOPData opData, ref int errCode)
        {
            if (!connected) return Fail(ref errCode, eComErrorCode.NotLogin) != 0;
            if (loggedIn) return Fail(ref errCode, eComErrorCode.AlreadyLogin) != 0;
            if (loginInf.LoginAuthInf.UserEnable && loginInf.LoginAuthInf.User.Password != device.AdminPassword)
                return Fail(ref errCode, eComErrorCode.PasswordError) != 0;
            loggedIn = true;
            errCode = 0;
            return true;
        }

        public bool Logout(ref int errCode)
        {
            if (!Ready(ref errCode)) return false;
            ReleaseLock();
            loggedIn = false;
            return true;
        }

        /// <summary>True + the details of the last failed call on the printer of the last Connect.</summary>
        public bool Get_LastOpenAPIError(ref cLastOpenAPIError lastErr)
        {
            if (device == null) return false;
            lock (device) lastErr.ErrorDetails = device.LastError;
            return true;
        }

        /// <summary>Reads the general information of the printer (login needed).</summary>
        public bool Get_Device_General(ref int errCode)
        {
            return Ready(ref errCode);
        }

        /// <summary>The connected printer has a fax unit.</summary>
        public bool getIsFax()
        {
            return connected && device.IsFax;
        }

        /// <summary>The connected printer dials with prefix/suffix.</summary>
        public bool getIsPrefixSuffix()
        {
            return connected && device.IsPrefixSuffix;
        }

        /// <summary>The connected printer has a hard disk.</summary>
        public bool getIsHdd()
        {
            return connected && device.IsHdd;
        }

        /// <summary>Takes the printer's lock, waiting up to timeOut seconds while another session holds it.</summary>
        public bool Enter_DeviceLock(int timeOut, ref int errCode)
        {
            if (!Ready(ref errCode)) return false;
            DateTime limit = DateTime.Now.AddSeconds(timeOut);
            while (true)
            {
                lock (device)
                {
                    if (device.LockOwner == null || device.LockOwner == this)
                    {
                        device.LockOwner = this;
                        return true;
                    }
                }
                if (DateTime.Now >= limit) return Fail(ref errCode, eComErrorCode.OpenApi, DeviceLocked) != 0;
                Thread.Sleep(100);
            }
        }

        public bool Exit_DeviceLock(ref int errCode)
        {
            if (!Ready(ref errCode)) return false;
            lock (device)
            {
                if (device.LockOwner != this) return Fail(ref errCode, eComErrorCode.OpenApi, DeviceNotLocked) != 0;
                device.LockOwner = null;
            }
            return true;
        }

        #endregion

        #region Panel applications

        public int DevPanel_GetAppScreenList(ref cDevPanelGetAppScreenListIPData ipData, ref cDevPanelGetAppScreenListOPData opData, ref int errCode)
        {
            int ret = Check(ref errCode);
            if (ret != RESULT_SUCCESS) return ret;
            var list = new List<cAppInfoMini>();
            lock (device)
            {
                foreach (cAppInfo app in device.AppSlots.Values)
                {
                    if (app.FuncGroup == (int)ipData.FuncGroup) list.Add(Copy(app.AppInfoMini));
                }
            }
            opData.List.ArraySize = list.Count;
            opData.List.AppInfoMini = list.ToArray();
            return RESULT_SUCCESS;
        }

        public int DevPanel_GetAppScreen(ref cDevPanelGetAppScreenIPData ipData, ref cDevPanelGetAppScreenOPData opData, ref int errCode)
        {
            int ret = Check(ref errCode);
            if (ret != RESULT_SUCCESS) return ret;
            lock (device)
            {
                cAppInfo app;
                if (!device.AppSlots.TryGetValue(ipData.Index, out app))
                    return Fail(ref errCode, eComErrorCode.OpenApi, NotFoundSpecifiedID);
                opData.AppInfo = Copy(app);
            }
            return RESULT_SUCCESS;
        }

        public int DevPanel_SetAppScreen(ref cDevPanelSetAppScreenIPData ipData, ref cDevPanelSetAppScreenOPData opData, ref int errCode)
        {
            int ret = Check(ref errCode);
            if (ret != RESULT_SUCCESS) return ret;
            lock (device)
            {
                int index = ipData.AppInfo.AppInfoMini.Index;
                if (device.AppSlots.ContainsKey(index) && !ipData.CreateCondition.OverWrite)
                    return Fail(ref errCode, eComErrorCode.OpenApi, AlreadyExistSpecifiedID);
                device.AppSlots[index] = Copy(ipData.AppInfo);
            }
            return RESULT_SUCCESS;
        }

        /// <summary>Empties a slot (an empty slot stays empty).</summary>
        public bool DevPanel_DeleteAppScreen(ref cDevPanelDeleteAppScreenIPData ipData, ref int errCode)
        {
            if (Check(ref errCode) != RESULT_SUCCESS) return LockedFail(ref errCode);
            lock (device) device.AppSlots.Remove(ipData.Index);
            return true;
        }

        public int DevPanel_GetDeviceSetting(ref cDevPanelDeviceSettingOPData opData, ref int errCode)
        {
            int ret = Check(ref errCode);
            if (ret != RESULT_SUCCESS) return ret;
            lock (device)
            {
                opData.DeviceSetting.FaxButtonName = device.FaxButtonName;
                opData.DeviceSetting.FaxDefaultSetting = device.FaxDefaultSetting;
            }
            return RESULT_SUCCESS;
        }

        public int DevPanel_SetDeviceSetting(ref cDevPanelDeviceSettingIPData ipData, ref cDevPanelDeviceSettingOPData opData, ref int errCode)
        {
            int ret = Check(ref errCode);
            if (ret != RESULT_SUCCESS) return ret;
            lock (device)
            {
                device.FaxButtonName = ipData.DeviceSetting.FaxButtonName ?? "";
                device.FaxDefaultSetting = ipData.DeviceSetting.FaxDefaultSetting;
                opData.DeviceSetting = ipData.DeviceSetting;
            }
            return RESULT_SUCCESS;
        }

        /// <summary>Opens the printer's editor of the manual scan settings for the printer or the WSDL/XML files named.</summary>
        public bool DevPanel_EditManuSetup_Scan(ref cDevPanelEditManuSetupScanIPData edit, ref cDevPanelEditManuSetupScanOPData dataOP, ref int errCode)
        {
            if (!string.IsNullOrEmpty(edit.IPAddress) && SimulatedDevices.Find(edit.IPAddress) == null)
                return Fail(ref errCode, eComErrorCode.Connection) != 0;
            if (!string.IsNullOrEmpty(edit.FileWSDL) && !File.Exists(edit.FileWSDL))
                return Fail(ref errCode, eComErrorCode.InvalidWsdl) != 0;
            if (!string.IsNullOrEmpty(edit.FileXML) && !File.Exists(edit.FileXML))
                return Fail(ref errCode, eComErrorCode.InvalidXml) != 0;
            errCode = 0;
            return true;
        }

        /// <summary>Ends the panel link of this session.</summary>
        public bool DevPanel_End(ref int errCode)
        {
            return Ready(ref errCode);
        }

        #endregion

        #region Address book

        /// <summary>Registers one abbreviated-dial entry under its AbbrNo.</summary>
        public bool Regist_Abbr(ref cRegistAbbrIPData ipData, ref cRegistAbbrOPData opData, ref int errCode)
        {
            if (Check(ref errCode) != RESULT_SUCCESS) return LockedFail(ref errCode);
            lock (device)
            {
                if (!device.AddressBook.ContainsKey(ipData.Abbr.AbbrNo) && device.AddressBook.Count >= device.AddressBookSize)
                {
                    Fail(ref errCode, eComErrorCode.OpenApi, AddressBookFull);
                    return false;
                }
                device.AddressBook[ipData.Abbr.AbbrNo] = Copy(ipData.Abbr);
            }
            return true;
        }

        #endregion

        #region Discovery

        /// <summary>
        /// Starts a search and returns; DiscoveryCallback then reports the printers the search reaches
        /// (one notice per printer, or all in one for CollectDevices) and ends after Timeout seconds.
        /// </summary>
        public bool Discovery_Device_Inf(ref cDiscoveryDeviceInfIPData sdkInfo, ref int errCode)
        {
            List<SimulatedDevice> found = Reached(sdkInfo.DiscoveryTarget);
            bool perDevice = sdkInfo.ReportTiming == EnumReportTiming.PerDevice;
            int wait = Math.Max(0, (int)sdkInfo.Timeout) * 1000;
            var search = new Thread(() =>
            {
                if (perDevice)
                {
                    foreach (SimulatedDevice dev in found) RaiseDiscovery(new List<SimulatedDevice> { dev }, false);
                    Thread.Sleep(wait);
                    RaiseDiscovery(new List<SimulatedDevice>(), true);
                }
                else
                {
                    Thread.Sleep(wait);
                    RaiseDiscovery(found, true);
                }
            });
            search.IsBackground = true;
            search.Start();
            errCode = 0;
            return true;
        }

        private static List<SimulatedDevice> Reached(cDiscoveryTarget target)
        {
            long methods = target.DiscoveryType & 0x7FFFFFFF;
            cSettingParameter p = target.SettingParameter;
            var found = new List<SimulatedDevice>();
            foreach (SimulatedDevice dev in SimulatedDevices.All)
            {
                bool v1 = dev.Community == p.Snmp.Community;
                bool v3 = dev.SnmpV3User == p.Snmp3.UserName && dev.SnmpV3Context == (p.Snmp3.ContextName ?? "");
                bool inRange = InRange(dev.IPAddress, p.Ping.StartAddress, p.Ping.EndAddress);
                bool inBroadcast = InBroadcast(dev.IPAddress, p.Broadcast.Address);
                bool reached = ((methods & 1) != 0 && inRange && v1)
                    || ((methods & 2) != 0 && inBroadcast && v1)
                    || ((methods & 4) != 0 && p.Upnp.Ttl > 0)
                    || ((methods & 8) != 0 && inRange && v3)
                    || ((methods & 16) != 0 && inBroadcast && v3);
                // Every simulated printer is an MFP (it prints and scans), so the category filter keeps it;
                // the filter string must be part of the product name.
                if (reached && target.FilteringFlag && !string.IsNullOrEmpty(target.FilteringString))
                    reached = dev.ProductName.IndexOf(target.FilteringString, StringComparison.OrdinalIgnoreCase) >= 0;
                if (reached) found.Add(dev);
            }
            return found;
        }

        private static bool InRange(string address, string start, string end)
        {
            uint a, s, e;
            return ToNumber(address, out a) && ToNumber(start, out s) && ToNumber(end, out e) && s <= a && a <= e;
        }

        /// <summary>A broadcast address reaches the addresses that equal it in every byte that is not 255.</summary>
        private static bool InBroadcast(string address, string broadcast)
        {
            IPAddress a, b;
            if (address == null || broadcast == null || !IPAddress.TryParse(address, out a) || !IPAddress.TryParse(broadcast, out b)) return false;
            byte[] ab = a.GetAddressBytes(), bb = b.GetAddressBytes();
            if (ab.Length != bb.Length) return false;
            for (int i = 0; i < ab.Length; i++)
                if (bb[i] != 255 && bb[i] != ab[i]) return false;
            return true;
        }

        private static bool ToNumber(string address, out uint value)
        {
            IPAddress ip;
            value = 0;
            if (address == null || !IPAddress.TryParse(address, out ip)) return false;
            byte[] b = ip.GetAddressBytes();
            if (b.Length != 4) return false;
            value = ((uint)b[0] << 24) | ((uint)b[1] << 16) | ((uint)b[2] << 8) | b[3];
            return true;
        }

        private void RaiseDiscovery(List<SimulatedDevice> devices, bool searchEnd)
        {
            var e = new cEventArgs_Discovery();
            e.SearchEnd = searchEnd;
            e.DiscoveryInfo.ArraySize = (short)devices.Count;
            e.DiscoveryInfo.Init();
            for (int i = 0; i < devices.Count; i++)
            {
                e.DiscoveryInfo.SearchInf[i].IPAddress = devices[i].IPAddress;
                e.DiscoveryInfo.SearchInf[i].MacAddress = devices[i].MacAddress;
                e.DiscoveryInfo.SearchInf[i].Configuration.DeviceConfiguration.ProductID = devices[i].ProductID;
                e.DiscoveryInfo.SearchInf[i].Configuration.DeviceConfiguration.ProductName = devices[i].ProductName;
                e.DiscoveryInfo.SearchInf[i].Configuration.DeviceConfiguration.CompanyName = devices[i].CompanyName;
                e.DiscoveryInfo.SearchInf[i].Configuration.DeviceConfiguration.SysName = devices[i].SysName;
            }
            DiscoveryCallbackEventHandler handler = DiscoveryCallback;
            if (handler != null) handler(this, e);
        }

        #endregion

        #region Helpers

        /// <summary>Connected and logged in, else NotLogin.</summary>
        private bool Ready(ref int errCode)
        {
            if (!connected || !loggedIn) return Fail(ref errCode, eComErrorCode.NotLogin) != 0;
            errCode = 0;
            return true;
        }

        /// <summary>Ready, and the printer is not locked by another session (else RESULT_MACHINE_BUSY).</summary>
        private int Check(ref int errCode)
        {
            if (!Ready(ref errCode)) return RESULT_FAIL;
            lock (device)
            {
                if (device.LockOwner != null && device.LockOwner != this) return RESULT_MACHINE_BUSY;
            }
            return RESULT_SUCCESS;
        }

        /// <summary>Failure of a call that has no busy answer: a lock held by another session is an OpenAPI error.</summary>
        private bool LockedFail(ref int errCode)
        {
            if (errCode == 0) Fail(ref errCode, eComErrorCode.OpenApi, DeviceLocked);
            return false;
        }

        private void ReleaseLock()
        {
            lock (device)
            {
                if (device.LockOwner == this) device.LockOwner = null;
            }
        }

        /// <summary>Sets the error code and the printer's last error; returns RESULT_FAIL (0).</summary>
        private int Fail(ref int errCode, eComErrorCode code, string details = null)
        {
            errCode = (int)code;
            if (device != null)
            {
                lock (device) device.LastError = details ?? code.ToString();
            }
            return RESULT_FAIL;
        }

        /// <summary>A deep copy, with null strings as "" and null arrays as empty arrays.</summary>
        private static T Copy<T>(T value)
        {
            return (T)Copy(value, typeof(T));
        }

        private static object Copy(object value, Type type)
        {
            if (type == typeof(string)) return value ?? "";
            if (type.IsArray)
            {
                var src = (Array)value;
                Type element = type.GetElementType();
                Array dst = Array.CreateInstance(element, src == null ? 0 : src.Length);
                for (int i = 0; i < dst.Length; i++) dst.SetValue(Copy(src.GetValue(i), element), i);
                return dst;
            }
            if (type.IsValueType && !type.IsPrimitive && !type.IsEnum)
            {
                object copy = value ?? Activator.CreateInstance(type);
                foreach (FieldInfo f in type.GetFields(BindingFlags.Public | BindingFlags.Instance))
                    f.SetValue(copy, Copy(f.GetValue(copy), f.FieldType));
                return copy;
            }
            return value;
        }

        #endregion
    }
}
