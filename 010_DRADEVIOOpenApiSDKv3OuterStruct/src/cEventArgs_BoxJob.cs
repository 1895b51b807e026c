/*
 * Event arguments that keep one image-information structure in unmanaged memory. The CBImageInfo
 * setter copies a value into a block from AllocHGlobal, the getter copies it back into a managed
 * value, and the finalizer frees the block. Init should run before use so that the fallback copy
 * and its ImageSize exist.
 */
using System;
using System.Runtime.InteropServices;


namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
	/// <summary>
	/// µ-2̲Хץ
	/// </summary>
	[ClassInterface( ClassInterfaceType.AutoDual )]
	public class cEventArgs_BoxJob : EventArgs
	{
		/// <summary>
	    /// C#ǤλѤ褦ñɾ
	    /// </summary>
	    public short oReportFlg;
		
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
					// Each read copies the block's current bytes into a new value. If the read
					// throws, the error is logged and the copy last held in tmpCBImageInfo is
					// returned.
					tmpCBImageInfo = ( cCBImageInfo)Marshal.PtrToStructure( pcCBImageInfo, typeof( cCBImageInfo));
				}
				catch( Exception E)
				{
					System.Diagnostics.Debugger.Log(0, "ERROR", "cEventArgs_BoxJob: PropertyGET CBImageInfo: " + E.Message + "\n");
				}

				return tmpCBImageInfo;
			}
			set{
				try
				{
					// The previous block is freed first, so repeated sets keep at most one
					// allocation per instance.
					if( pcCBImageInfo != System.IntPtr.Zero )
					{
						System.Runtime.InteropServices.Marshal.FreeHGlobal( pcCBImageInfo );

						pcCBImageInfo = System.IntPtr.Zero;
					}

					pcCBImageInfo = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(value));
					// The block was just allocated, so there are no old contents to release, and
					// false is passed.
					Marshal.StructureToPtr( value, pcCBImageInfo, false);
				}
				catch( Exception E)
				{
					System.Diagnostics.Debugger.Log(0, "ERROR", "cEventArgs_BoxJob: PropertySET CBImageInfo: " + E.Message + "\n");
				}
			}
		}
		
		~cEventArgs_BoxJob()
		{
			if( pcCBImageInfo != System.IntPtr.Zero )
			{
				System.Runtime.InteropServices.Marshal.FreeHGlobal( pcCBImageInfo );
				pcCBImageInfo = System.IntPtr.Zero;
			}
		}
	}
}
