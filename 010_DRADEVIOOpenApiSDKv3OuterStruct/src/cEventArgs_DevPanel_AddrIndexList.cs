/*
 * Event arguments that keep an index-list structure in an unmanaged block. Setting IndexInfoList
 * frees any earlier block, allocates one sized for the new value and copies the value in. Reading
 * copies it back out, and the finalizer releases the block.
 */
using System;
using System.Runtime.InteropServices;


namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
	/// <summary>
	/// DevPanel_AddrIndexList 
	/// </summary>
	[ClassInterface( ClassInterfaceType.AutoDual )]
	public class cEventArgs_DevPanel_AddrIndexList : EventArgs
	{
		/// <summary>
	    /// .˰Ϥ
	    /// </summary>
		public string loginTicket;
		
		/// <summary>
	    /// ErrеפΥȯʤˡ֤ͤ롣
	    /// </summary>			
		public int errcode;
		
		/// <summary>
	    /// C#ԲǤOpenApiBase.DevPanel_AddrIndexListΰݥ
	    /// </summary>
		 private IntPtr pcIdxInfLst = System.IntPtr.Zero;
		
	    /// <summary>
	    /// OpenApiBase.DevPanel_AddrIndexList.AppAddrIndexList()ӽФǽѤ
	    /// </summary>			
		private cAppAddrIndexList  tmpInxInfoList;

		/// <summary>
	    /// ⲿޤ
	    /// </summary>			
		public cAppAddrIndexList IndexInfoList
		{
			get{
				// No try wraps this read, so a marshalling exception reaches the caller. The
				// result is a new value, so changing it does not alter the stored block.
				tmpInxInfoList = ( cAppAddrIndexList)Marshal.PtrToStructure( pcIdxInfLst, typeof( cAppAddrIndexList));
				return tmpInxInfoList;
			}
			set{
				try
				{
					if( pcIdxInfLst != System.IntPtr.Zero )
					{
						System.Runtime.InteropServices.Marshal.FreeHGlobal( pcIdxInfLst );
						pcIdxInfLst = System.IntPtr.Zero;
					}
					
					pcIdxInfLst = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(value));
					// Exceptions are swallowed. A failed allocation leaves the pointer zero, and a
					// failed copy leaves an unfilled block.
					Marshal.StructureToPtr( value, pcIdxInfLst, false);
				}
				catch(Exception)
				{
				}
			}
		}
		
	    /// <summary>
	    /// ΥܿOpenApiBase.DevPanel_AddrIndexListΰݥλλ
	    /// </summary>
		~cEventArgs_DevPanel_AddrIndexList()
		{
			if( pcIdxInfLst != System.IntPtr.Zero )
					System.Runtime.InteropServices.Marshal.FreeHGlobal( pcIdxInfLst );
		}
	}
}
