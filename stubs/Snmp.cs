// Stands in for the printer vendor's SDK: the SNMP search and MIB reads of
// DRADEVIO.OpenAPISDK.BaseLayer.Discovery, answered by the simulated printers of
// DRADEVIO.Stubs.SimulatedDevices (they listen on the standard SNMP port 161).
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using DRADEVIO.Stubs;

namespace DRADEVIO.OpenAPISDK.BaseLayer.Discovery
{
    public class Snmp
    {
        private const int SimulatedSnmpPort = 161;

        /// <summary>Raised on the search thread once for each printer that answers.</summary>
        public event SearchCallbackEventHandler SearchCallback;

        /// <summary>How long a search listens for replies, in milliseconds.</summary>
        public int BroadCastTime = 10000;
        /// <summary>How many addresses of the list a search is sent to (0: all).</summary>
        public int BroadCastAddressMaxNum;
        public int Port = SimulatedSnmpPort;

        private volatile bool running;
        private readonly ManualResetEvent cancel = new ManualResetEvent(false);

        /// <summary>True from Broadcast until BroadCastTime has passed or BroadcastCancel was called, after the last reply.</summary>
        public bool IsBroadcastRunning
        {
            get { return running; }
        }

        /// <summary>SNMP v1/v2 search: the printers with that read community answer.</summary>
        public bool Broadcast(string[] addresses, string community, bool isSilent)
        {
            return Start(addresses, dev => dev.Community == community, false);
        }

        /// <summary>SNMPv3 search: the printers with that discovery user and context answer.</summary>
        public bool Broadcast(string[] addresses, string userName, string contextName, bool isSilent)
        {
            return Start(addresses, dev => dev.SnmpV3User == userName && dev.SnmpV3Context == (contextName ?? ""), true);
        }

        public void BroadcastCancel()
        {
            cancel.Set();
        }

        /// <summary>SNMP v1/v2 GET; null when no printer answers at that address with that community.</summary>
        public string PingCheckOids(string address, string community, string oid)
        {
            SimulatedDevice dev = SimulatedDevices.Find(address);
            return (dev != null && Port == SimulatedSnmpPort && dev.Community == community) ? Mib(dev, oid) : null;
        }

        /// <summary>SNMPv3 GET; null when no printer answers at that address with that user and context.</summary>
        public string PingCheckOids(string address, string userName, string contextName, string oid)
        {
            SimulatedDevice dev = SimulatedDevices.Find(address);
            return (dev != null && Port == SimulatedSnmpPort && dev.SnmpV3User == userName && dev.SnmpV3Context == (contextName ?? ""))
                ? Mib(dev, oid) : null;
        }

        private bool Start(string[] addresses, Predicate<SimulatedDevice> credentialsMatch, bool isSnmpV3)
        {
            if (running) return false;
            running = true;
            cancel.Reset();
            int count = BroadCastAddressMaxNum > 0 ? Math.Min(BroadCastAddressMaxNum, addresses.Length) : addresses.Length;
            int listenTime = BroadCastTime;
            DateTime started = DateTime.UtcNow;
            var thread = new Thread(() =>
            {
                foreach (SimulatedDevice dev in SimulatedDevices.All)
                {
                    if (cancel.WaitOne(0)) break;
                    if (Port != SimulatedSnmpPort || !credentialsMatch(dev) || Array.FindIndex(addresses, 0, count, a => Reaches(a, dev.IPAddress)) < 0) continue;
                    var e = new cEventArgs_Search();
                    e.deviceInfo.IPAddress = dev.IPAddress;
                    e.deviceInfo.MacAddress = dev.MacAddress;
                    e.deviceInfo.SNMPv3Discovery = isSnmpV3;
                    SearchCallbackEventHandler handler = SearchCallback;
                    if (handler != null) handler(this, e);
                }
                int left = listenTime - (int)(DateTime.UtcNow - started).TotalMilliseconds;
                cancel.WaitOne(Math.Max(0, left));
                running = false;
            });
            thread.IsBackground = true;
            thread.Start();
            return true;
        }

        /// <summary>
        /// Whether a packet sent to target reaches the printer at device: its own address; an IPv4
        /// address ending in 255 octets (a broadcast) reaches every printer that shares the octets
        /// before them; the IPv6 all-nodes multicast address (ffXX::1) reaches every printer.
        /// </summary>
        private static bool Reaches(string target, string device)
        {
            IPAddress t, d;
            if (!IPAddress.TryParse(target, out t) || !IPAddress.TryParse(device, out d)) return false;
            byte[] tb = t.GetAddressBytes();
            if (t.AddressFamily == AddressFamily.InterNetworkV6)
            {
                return t.IsIPv6Multicast && tb[15] == 1 && Array.FindIndex(tb, 2, 13, b => b != 0) < 0;
            }
            byte[] db = d.GetAddressBytes();
            if (db.Length != 4) return false;
            int last = 3;
            while (last >= 0 && tb[last] == 255) last--;
            for (int i = 0; i <= last; i++)
            {
                if (tb[i] != db[i]) return false;
            }
            return true;
        }

        /// <summary>The printer's MIB: system group, MAC (dotted), and its IPv4 address in the enterprise table.</summary>
        private static string Mib(SimulatedDevice dev, string oid)
        {
            var mib = new Dictionary<string, string>
            {
                { "1.3.6.1.2.1.1.1.0", dev.SysDescr },
                { "1.3.6.1.2.1.1.2.0", dev.ProductID },
                { "1.3.6.1.2.1.1.5.0", dev.SysName },
                { "1.3.6.1.2.1.1.6.0", dev.Location },
                { "1.3.6.1.2.1.2.2.1.6.1", dev.MacAddress.Replace(':', '.').Replace('-', '.') },
                { "1.3.6.1.4.1.18334.1.1.2.1.5.7.1.1.1.3.1", dev.IPAddress },
            };
            string value;
            if (mib.TryGetValue(oid, out value)) return value;
            return null;
        }
    }
}
