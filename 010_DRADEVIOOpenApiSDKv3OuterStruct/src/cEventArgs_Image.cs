/*
 * Event arguments for an image callback. They keep one image-information structure in an unmanaged
 * block alongside a JobID field. Init must run first to create the fallback copy. The CBImageInfo
 * setter replaces and fills the block, its getter copies the block back, and the finalizer frees
 * it. __GetImageMemory exposes the image bytes and their length through out and ref parameters.
 */
using System;
using System.Runtime.InteropServices;


namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
	/// <summary>cEventArgs_Image ΠϢ᤻׳褹饹</summary>
	[ClassInterface( ClassInterfaceType.AutoDual )]
	public class cEventArgs_Image : EventArgs
	{
		/// <summary>
	    /// C#Ǥλ˻Ѥ褦ñɾ
	    /// </summary>
	    public short oReportFlg;
		/// <summary>
	    /// OpenApiBase/.GetImage()γɸ֤ͤ褦Υե
	    /// </summary>
	    public long JobID;
		
		/// <summary>
	    /// ErrеפΥȯʤˡ֤ͤ롣
	    /// </summary>			
		public int errcode;
		
		/// <summary>
        /// cCBImageInfoΰݥ
	    /// </summary>
		 private IntPtr pcCBImageInfo;
		
		/// <summary>
	    /// cCBImageInfo.Init()θƤӽФǽѤ
	    /// </summary>			
		private cCBImageInfo tmpCBImageInfo;
		
		/// <summary>
	    /// ΰΥݥ
	    /// </summary>
		public void Init()
		{
			pcCBImageInfo = System.IntPtr.Zero;
			tmpCBImageInfo = new cCBImageInfo();
            tmpCBImageInfo.ImageSize = new cComSize();
		}
		
		/// <summary>
		/// cCBImageInfo
		/// </summary>
		/* ******************************** */
		public cCBImageInfo CBImageInfo
		{
			get{
				try
				{
					// If the read throws, the error is logged and the copy last held in
					// tmpCBImageInfo is returned.
					tmpCBImageInfo = ( cCBImageInfo)Marshal.PtrToStructure( pcCBImageInfo, typeof( cCBImageInfo));
				}
				catch( Exception E)
				{
					System.Diagnostics.Debugger.Log(0, "ERROR", "cEventArgs_Image: PropertyGET CBImageInfo: " + E.Message + "\n");
				}

				return tmpCBImageInfo;
			}
			set{
				try
				{
					if( pcCBImageInfo != System.IntPtr.Zero )
					{
						System.Runtime.InteropServices.Marshal.FreeHGlobal( pcCBImageInfo) ;

						pcCBImageInfo = System.IntPtr.Zero;
					}

					pcCBImageInfo = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(value));
					Marshal.StructureToPtr( value, pcCBImageInfo, false);
				}
				catch( Exception E)
				{
					System.Diagnostics.Debugger.Log(0, "ERROR", "cEventArgs_Image: PropertySET CBImageInfo: " + E.Message + "\n");
				}
			}
		}

		
		~cEventArgs_Image()
		{
			if( pcCBImageInfo != System.IntPtr.Zero )
			{
				System.Runtime.InteropServices.Marshal.FreeHGlobal( pcCBImageInfo );
				pcCBImageInfo = System.IntPtr.Zero;
			}
		}

		
		// ======================================================
		// [SDK3.0]
		// ======================================================
		
		
		/// <summary>
		/// µ-2Τ񤭤Ф
		/// (ParaInfʤʤ)Хե Get
		/// </summary>
		/// <param name="mem">mem</param>
        /// <param name="size">Хե</param>
		// ᥽åɤС쥹ˤƼڤ븫դ餺ɬפʤΤˤ
		public void __GetImageMemory( [MarshalAs(UnmanagedType.LPArray) ]out byte[] mem, ref int size )
		{
			// Each use of CBImageInfo below marshals the block afresh, so this method reads it up
			// to three times. The cast to byte[] throws for any other non-null type. Example: a
			// 4096-byte ImageMem gives size 4096 and a 4096-byte mem.
			if ( CBImageInfo.ImageMem == null ) 
			{
				// A null image yields size 0 and a null array, so callers should check size before
				// using mem.
				size = 0;
				mem = null;
			}
			else
			{
				size = ( (byte[])CBImageInfo.ImageMem ).Length;
				mem = (byte[])CBImageInfo.ImageMem;
			}
		}
	}
}
