// Stands in for the printer vendor's SDK: the reply of one printer to the SNMP search of
// DRADEVIO.OpenAPISDK.BaseLayer.Discovery.Snmp (raised through Snmp.SearchCallback).
using System;
using DRADEVIO.OpenApiSDKv3.Outer.Struct;

namespace DRADEVIO.OpenAPISDK.BaseLayer.Discovery
{
    public delegate int SearchCallbackEventHandler(object sender, cEventArgs_Search e);

    public class cEventArgs_Search : EventArgs
    {
        /// <summary>The printer that answered: its address, MAC, and whether the search was SNMPv3.</summary>
        public cDiscoveredDeviceInf deviceInfo;
    }
}
