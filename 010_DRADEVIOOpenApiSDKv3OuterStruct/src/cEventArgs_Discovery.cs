/*
 * Event arguments for device discovery that hold two parallel record sets. DiscoveryInfo and
 * DiscoveryInfoParaInf are filled by the __Set methods and returned with their counts by the __Get
 * methods. The protected SearchInf and SearchInfParaInf caches are each backed by an array of
 * unmanaged pointers. Init(num) must run before the caches are used, and Dispose frees a pointer
 * array for both setters and the finalizer.
 */
using System;
using System.Runtime.InteropServices;

namespace  DRADEVIO.OpenApiSDKv3.Outer.Struct
{
	/// <summary>cEventArgs_Discovery の概要の説明です。</summary>
	[ClassInterface( ClassInterfaceType.AutoDual ) ]
	public class cEventArgs_Discovery : EventArgs
	{
		/// <summary>
	    /// SetParameter()ProtocolOptionѥ᡼DiscoveryInfoݻ
	    /// </summary>		
		public cDiscoveryInf		DiscoveryInfo;
		/// <summary>
	    /// OpenApiBase()DiscoveryGetParameter()Ѱݻ
	    /// </summary>			
		public cDiscoveryInf		DiscoveryInfoParaInf;
		/// <summary>
	    /// Discovery(OpenApiBase)λեåؤݻ
	    /// </summary>			
		public bool					SearchEnd;
		/// <summary>
	    /// ErrеפΥȯʤˡ֤ͤ롣
	    /// </summary>			
		public int errcode;
		/// <summary>
	    /// SearchInfǼݤ륵åȿݻ
	    /// </summary>
		private short  ArraySize;
		/// <summary>
	    /// SearchInfݻΰ褫ֱ黲ݤݤΥݥ
	    /// </summary>
		private IntPtr[]   pcAdvertiseInf;

		/// <summary>
	    /// cEventArgs_Discovery.SearchInf()ơ
	    /// </summary>			
		private cDiscoveredDeviceInf[]   tmpSearchInf;
		
		/// <summary>
	    /// SearchInfParaInfݻΰ褫ֱ黲ݤݤΥݥ
	    /// </summary>			
		private IntPtr[]   pcParaInf;
		
		/// <summary>
	    /// cEventArgs_Discovery.SearchInfParaInf()ơ
	    /// </summary>			
		private cDiscoveredDeviceInf[]   tmpParaInf;

		/// <summary>
	    /// cEventArgs_Discoveryΰݻʳг褹뤿ɬפʤλnull
	    /// </summary>
		private cDiscoveryInf		tmpDiscoveryInf;

		/* ========== 餬 ========== */
		/// <summary>
	    /// Ϣʻ񤤤Υ
	    /// </summary>
		~cEventArgs_Discovery()
		{
			// Dispose skips a null array, so finalizing an instance whose Init never ran frees
			// nothing here.
			Dispose( pcAdvertiseInf);
			Dispose( pcParaInf );

		}



		/* ========== Хɽ ========== */
		// ================================
		// °˴ؿ
		// ================================

		// ================================
		// ΰؿ
		// ================================

		/* ******************************** */
		/// <summary>
        /// Хѿѻوˡ
        /// </summary>
        /* ******************************** */
		 protected void Dispose(IntPtr[] ptr)
		{
			if (ptr != null)
			{
				// Each slot is zeroed after it is freed, so the Get methods fall back to their
				// cached entry for that slot instead of reading released memory.
				for (int i = 0; i < ptr.Length; i++)
				{
					System.Runtime.InteropServices.Marshal.FreeHGlobal(ptr[i]);
					ptr[i] = System.IntPtr.Zero;
				}
			}        
		}

		/// <summary>
        /// ΰ
        /// </summary>
		public void Init( Int16 num )
		{
			// ArraySize fixes how many entries both getters walk, and the setters do not change
			// it. New pointer slots start as IntPtr.Zero.
			ArraySize = num;

			pcAdvertiseInf = new IntPtr[num];
			tmpSearchInf   = new cDiscoveredDeviceInf[num];
			for ( int i = 0; i < num; i++)
			{
				tmpSearchInf[i] = new cDiscoveredDeviceInf();
			}
			pcParaInf = new IntPtr[num];
			tmpParaInf   = new cDiscoveredDeviceInf[num];
			for ( int i = 0; i < num; i++)
			{
				tmpParaInf[i] = new cDiscoveredDeviceInf();
			}

			// tmpDiscoveryInf receives num default entries while its own ArraySize stays 0.
			tmpDiscoveryInf = new cDiscoveryInf();
			tmpDiscoveryInf.SearchInf  = new cDiscoveredDeviceInf[num];
			for ( int i = 0; i < num; i++)
			{
				tmpDiscoveryInf.SearchInf[i] = new cDiscoveredDeviceInf();
			}		
		}
		
		
		/// <summary>
		/// ˥ǥХѷѴ
		/// </summary>
		/// <param name="index">å</param>
		/// <returns>cDiscoveredDeviceInfǥХѷѴ</returns>
		/* ******************************** */
		protected cDiscoveredDeviceInf GetSearchInf( int index )
		{
			try
			{
				// A zero slot skips marshalling and returns the cached entry. An index outside the
				// pointer array is logged here. The return below sits outside the try, so it then
				// indexes the cache with the same value.
				if ( pcAdvertiseInf[ index ] != IntPtr.Zero )
					tmpSearchInf[index] = (cDiscoveredDeviceInf)Marshal.PtrToStructure( pcAdvertiseInf[ index ], typeof(cDiscoveredDeviceInf));
			}
			catch( Exception E)
			{
				System.Diagnostics.Debugger.Log(0, "ERROR", "cEventArgs_Discovery.GetSearchInf() NG: " + E.Message + "\n");
			}

			return tmpSearchInf[index];
		}
		
		/// <summary>
		/// SearchInf
		/// </summary>
		/* ******************************** */
		protected cDiscoveredDeviceInf[] SearchInf
		{
			get{
				try
				{
					// The loop runs to ArraySize from Init, not to the cache length. Example: with
					// ArraySize 3 and a two-entry array set through the setter, slots 0 and 1 are
					// refreshed. Slot 2 then throws at GetSearchInf's return, and the catch logs
					// it and returns the two-entry array.
					for ( int i = 0; i < ArraySize; i++ )
					{
						tmpSearchInf[i] = GetSearchInf( i );
					}
				}
				catch( Exception E)
				{
					System.Diagnostics.Debugger.Log(0, "ERROR", "cEventArgs_Discovery: PropertyGET SearchInf: " + E.Message + "\n");
				}

				return tmpSearchInf;
			}set{
				try
				{
					// ְʲΥå֤
					Dispose( pcAdvertiseInf );
					// Every slot is now zero, so the getter returns these assigned entries instead
					// of re-reading old pointers. The array reference is stored, not copied.
					tmpSearchInf = value;
				}
				catch( Exception E)
				{
					System.Diagnostics.Debugger.Log(0, "ERROR", "cEventArgs_Discovery: PropertySET SearchInf: " + E.Message + "\n");
				}
			}
		}
		
		
		
		/// <summary>
		/// ˥ǥХѷѴ
		/// </summary>
		/// <param name="index">å</param>
		/// <returns>cDiscoveredDeviceInfǥХѷѴ</returns>
		/* ******************************** */
		protected cDiscoveredDeviceInf GetSearchInfParaInf( int index )
		{
			try
			{
				// Same rules as GetSearchInf, applied to pcParaInf and tmpParaInf.
				if ( pcParaInf[ index ] != IntPtr.Zero )
					tmpParaInf[index] = (cDiscoveredDeviceInf)Marshal.PtrToStructure( pcParaInf[ index ], typeof(cDiscoveredDeviceInf));
			}
			catch( Exception E)
			{
				System.Diagnostics.Debugger.Log(0, "ERROR", "cEventArgs_Discovery.GetSearchInfParaInf() NG: " + E.Message + "\n");
			}

			return tmpParaInf[index];
		}
		
		/// <summary>
		/// SearchInfParaInf
		/// </summary>
		/* ******************************** */
		protected cDiscoveredDeviceInf[] SearchInfParaInf
		{
			get{
				try
				{
					for ( int i = 0; i < ArraySize; i++ )
					{
						tmpParaInf[i] = GetSearchInfParaInf( i );
					}
				}
				catch( Exception E)
				{
					System.Diagnostics.Debugger.Log(0, "ERROR", "cEventArgs_Discovery: PropertyGET SearchInfParaInf: " + E.Message + "\n");
				}

				return tmpParaInf;
			}set{
				try
				{
					// ְʲΥå֤
					Dispose( pcParaInf );
					tmpParaInf = value;
				}
				catch( Exception E)
				{
					System.Diagnostics.Debugger.Log(0, "ERROR", "cEventArgs_Discovery: PropertySET SearchInfParaInf: " + E.Message + "\n");
				}
			}
		}

		/// <summary>
		/// ͳ
		/// </summary>
		/// <param name="Infos">ӥ</param>
		/* ******************************** */
		// ᥽åɤС쥹ˤƼڤ븫դ餺ɬפʤΤˤ
		public void __SetSearchInf( cDiscoveredDeviceInf[] Infos )
		{
			// A null array leaves DiscoveryInfo unchanged. The length is cast to Int16, so in an
			// unchecked context 40000 entries give ArraySize -25536.
			if ( Infos != null ) 
			{
				DiscoveryInfo.ArraySize = ( Int16)Infos.Length;
				DiscoveryInfo.SearchInf = Infos;
			}
		}
		/// <summary>
		/// ͳ
		/// </summary>
		/// <param name="Infos">ӥ</param>
		/* ******************************** */
		// ᥽åɤС쥹ˤƼڤ븫դ餺ɬפʤΤˤ
		public void __SetSearchInfParaInf( cDiscoveredDeviceInf[] Infos )
		{
			if ( Infos != null ) 
			{
				// Same as __SetSearchInf, writing DiscoveryInfoParaInf instead.
				DiscoveryInfoParaInf.ArraySize = ( Int16)Infos.Length;
				DiscoveryInfoParaInf.SearchInf = Infos;
			}
		}
		
	    /// <summary>
	    /// 쥹븦ϤС졡˥ǥХ¦
	    /// </summary>
	    /// <param name="Infos">ӥ</param>
	    /// <param name="ArraySize">Хǡο</param>  
		// ᥽åɤС쥹ˤƼڤ븫դ餺ɬפʤΤˤ
		public void __GetSearchInf( [MarshalAs( UnmanagedType.LPArray) ]out cDiscoveredDeviceInf[] Infos, out Int16 ArraySize )
		{
			// Returns the stored array reference and count, independent of the cached SearchInf
			// array. LPArray governs how the array is marshalled to a COM caller.
			Infos = DiscoveryInfo.SearchInf;   
			ArraySize = DiscoveryInfo.ArraySize;
		}
		
	    /// <summary>
	    /// 쥹븦ϤС졡˥ǥХ¦
	    /// </summary>
	    /// <param name="Infos">ӥ</param>
	    /// <param name="ArraySize">Хǡο</param>  
		// ᥽åɤС쥹ˤƼڤ븫դ餺ɬפʤΤˤ
		public void __GetSearchInfParaInf( [ MarshalAs( UnmanagedType.LPArray) ] out cDiscoveredDeviceInf[] Infos, out Int16 ArraySize )
		{
			Infos = DiscoveryInfoParaInf.SearchInf;   
			ArraySize = DiscoveryInfoParaInf.ArraySize;
		}
	}
}
