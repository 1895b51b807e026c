/*
 * Builds the default contents of a discovery result. Init sizes the SearchInf array from
 * ArraySize, so ArraySize must be set first. It then gives every entry empty strings, zero
 * numbers, false flags and newly created nested configuration objects, so later code and
 * serialization find no null members. SearchInfPtr is excluded from XML serialization and Init
 * does not touch it.
 */
using System;
using System.Xml.Serialization;

namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{	
	/// <summary>
	/// Discovery 
	/// </summary>
	[Serializable]
	public struct cDiscoveryInf
	{	
		/// <summary>
	    /// Ǽ륵åθ
	    /// </summary>
		public Int16						ArraySize;	
		/// <summary>
	    /// ǥХ
	    /// </summary>		 
		public cDiscoveredDeviceInf[]		SearchInf;
		/// <summary>
	    /// ǥХΤݥ
	    /// </summary>		
		[XmlIgnore]
		public IntPtr                       SearchInfPtr;
		
		/// <summary>
	    /// ΰ
	    /// </summary>
		public void Init()
		{
            // A negative ArraySize makes this allocation throw, and zero gives an empty array and
            // skips the loop. Each call replaces any earlier array. Because this is a struct, Init
            // must run on the stored variable and not on a copy.
            SearchInf = new cDiscoveredDeviceInf[ArraySize];

			for ( int i = 0; i < ArraySize; i++)
			{
				SearchInf[i] = new cDiscoveredDeviceInf();                         // ǥХξʤ    

				SearchInf[i].IPAddress                                     = "";   // IPɥ쥹ʤ
				SearchInf[i].MacAddress                                    = "";   // MACɥ쥹ʤ
                SearchInf[i].SNMPv3Discovery                               = false;  // SNMP3̵ͭ褬False
				SearchInf[i].Configuration                                 = new cConfiguration();
				SearchInf[i].Configuration.TimeStamp                       = "";   // (E1)ʤ
				SearchInf[i].Configuration.Version                         = new cVersion();
				SearchInf[i].Configuration.Version.Implement               = "";   // (E1)Ǹ¤Ǥʤ
				SearchInf[i].Configuration.Version.Major                   = 0;    // (E1)Ǹ¤
				SearchInf[i].Configuration.Version.Minor                   = 0;    // (E1)Ǹ¤Ǥʤ
				SearchInf[i].Configuration.DeviceConfiguration             = new cDeviceConfiguration();
                SearchInf[i].Configuration.DeviceConfiguration.Color        = new cColor(); // (E8)ʤ
				SearchInf[i].Configuration.DeviceConfiguration.CompanyName = "";   // (E8)ʤ
				SearchInf[i].Configuration.DeviceConfiguration.ProductID   = "";   // (E8)ʤ
				SearchInf[i].Configuration.DeviceConfiguration.ProductName = "";   // (E8)ʤ
				SearchInf[i].Configuration.DeviceConfiguration.SysName     = "";   // (E8)ʤ
                // Only the default list is created here. Its ArraySize stays 0 and its
                // SupportFunction array stays null until ArraySize is set and its own Init is
                // called.
                SearchInf[i].Configuration.DeviceConfiguration.SupportFunctionList = new cDevSupportFunctionList();
				SearchInf[i].Configuration.OpenApiConfiguration                    = new cOpenApiConfiguration();
				SearchInf[i].Configuration.OpenApiConfiguration.PortNo             = 0;    // (E1)ݡֹǤʤʤ0
				SearchInf[i].Configuration.OpenApiConfiguration.Ssl                = false;// (E1)SSLͭוå
				SearchInf[i].Configuration.OpenApiConfiguration.Type               = EnumOpenApiConfiguration.Off; // (E1)ԼԲ            
				SearchInf[i].Configuration.SupportVersionList              = new cSupportVersionList();
			}
		}
	}
}
