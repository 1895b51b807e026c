/*
 * Holds a count and an array of supported-version records. Callers set ArraySize and then call
 * Init, which replaces SupportVersion with that many entries. Init builds each entry's three
 * groups, OpenApiVersion, ProtectionInfoVersion and WsdlVersion. Each group gets empty
 * implementation strings and zero protocol numbers, and the protection and WSDL groups also get a
 * false Enable flag. SupportVersionPtr is excluded from XML serialization and left alone by Init.
 */
using System;

namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{	
	/// <summary>
	/// OpenAPIСΥꥹȤѤ
	/// </summary>
	[Serializable]
	public struct cSupportVersionList
	{
		/// <summary>
	    /// Ǽ륵åθ
	    /// </summary>			
		public Int16				ArraySize;
		/// <summary>
	    /// Хǡ
	    /// </summary>			
		public cSupportVersion[]	SupportVersion;
		/// <summary>
	    /// Хǡʤݥ
	    /// </summary>			
		[System.Xml.Serialization.XmlIgnore]
		public IntPtr               SupportVersionPtr;

		/// <summary>
	    /// ʬθΥʤĤפĤ
	    /// </summary>
		public void Init()
		{
			// ArraySize 0 yields an empty array, and a negative value makes the allocation throw
			// OverflowException. Because the type is a struct, Init must be called on the stored
			// variable. Calling it on a copy, such as one returned by a property, leaves the
			// original unchanged.
			SupportVersion = new cSupportVersion[ArraySize];

			for ( int i = 0; i < ArraySize; i++ )
			{
			    // Each group and sub-version object is created before its members are set, so
			    // every entry leaves Init with all of them present.
			    SupportVersion[i] = new cSupportVersion();                                  // ΰޤ
				SupportVersion[i].OpenApiVersion                         = new cOpenApiVersion();
				SupportVersion[i].OpenApiVersion.ImplementVersion        = new cImplementVersion();
				SupportVersion[i].OpenApiVersion.ImplementVersion.Core   = "";              // (E1)Ǹ¤Ǥʤ
				SupportVersion[i].OpenApiVersion.ImplementVersion.DeviceCustomize = "";     // (E1)Ǹ¤Ǥʤ
				SupportVersion[i].OpenApiVersion.ProtocolVersion         = new cComVersion();
				SupportVersion[i].OpenApiVersion.ProtocolVersion.Major   = 0;               // (E1)Ǹ¤Ǥʤ
				SupportVersion[i].OpenApiVersion.ProtocolVersion.Minor   = 0;               // (E1)Ǹ¤Ǥʤ

				SupportVersion[i].ProtectionInfoVersion                          = new cProtectionInfoVersion();
				SupportVersion[i].ProtectionInfoVersion.Enable                   = false;    // (E4)ɬ
				SupportVersion[i].ProtectionInfoVersion.ImplementVersion         = new cImplementVersion();
				SupportVersion[i].ProtectionInfoVersion.ImplementVersion.Core    = "";       // (E4)Ǹ¤Ǥʤ
				SupportVersion[i].ProtectionInfoVersion.ImplementVersion.DeviceCustomize = "";// (E4)Ǹ¤Ǥʤ
				SupportVersion[i].ProtectionInfoVersion.ProtocolVersion          = new cComVersion();
				SupportVersion[i].ProtectionInfoVersion.ProtocolVersion.Major    = 0;        // (E4)Ǹ¤Ǥʤ
				SupportVersion[i].ProtectionInfoVersion.ProtocolVersion.Minor    = 0;        // (E4)Ǹ¤Ǥʤ

				SupportVersion[i].WsdlVersion                                    = new cWsdlVersion();
				SupportVersion[i].WsdlVersion.Enable                             = false;    // (E1)ɬ
				SupportVersion[i].WsdlVersion.ImplementVersion                   = new cImplementVersion();
				SupportVersion[i].WsdlVersion.ImplementVersion.Core              = "";       // (E1)Ǹ¤Ǥʤ
				SupportVersion[i].WsdlVersion.ImplementVersion.DeviceCustomize   = "";       // (E1)Ǹ¤Ǥʤ
				SupportVersion[i].WsdlVersion.ProtocolVersion                    = new cComVersion();
				SupportVersion[i].WsdlVersion.ProtocolVersion.Major              = 0;        // (E1)Ǹ¤Ǥʤ
				SupportVersion[i].WsdlVersion.ProtocolVersion.Minor              = 0;        // (E1)Ǹ¤Ǥʤ
			}
		}
	}
}
