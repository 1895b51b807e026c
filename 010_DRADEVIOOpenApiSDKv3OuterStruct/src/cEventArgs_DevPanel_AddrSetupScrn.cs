/*
 * Event arguments for the address setup screen that keep a setup-screen structure in an unmanaged
 * block. Index and loginTicket travel as plain fields. Setting SetupScrn frees any earlier block,
 * allocates one sized for the value and copies it in. Reading copies it back, and the finalizer
 * frees the block.
 */
using System;
using System.Runtime.InteropServices;


namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
	/// <summary>
	/// DevPanel_IAddrSetupScrn̤Ϣ᤻׳褹饹
	/// </summary>
	[ClassInterface( ClassInterfaceType.AutoDual )]
	public class cEventArgs_DevPanel_AddrSetupScrn : EventArgs
	{
		/// <summary>
	    /// åID
	    /// </summary>
		public int Index;
		/// <summary>
	    /// ǥХ˥󤷤ѡɤ
	    /// </summary>
		public string loginTicket;
		
		
		/// <summary>
	    /// ErrеפΥȯʤˡ֤ͤ롣
	    /// </summary>	
		public int errcode;
		
		/// <summary>
	    /// C#ԲǤOpenApiBase.DevPanel_AddrSetupScrnΰݥ
	    /// </summary>
		 private IntPtr pcSetupScrn = System.IntPtr.Zero;
		
		/// <summary>
	    /// OpenApiBase.DevPanel_AddrSetupScrn.AppAddrIndexList()ӽФǽѤ
	    /// </summary>				
		private cSetupScrn tmpSetupScrn;

		/// <summary>
	    /// ⲿޤ
	    /// </summary>
		public cSetupScrn SetupScrn
		{
			get{
				// No try wraps this read, so any marshalling exception propagates. The value
				// returned is a new copy, separate from the block.
				tmpSetupScrn = (cSetupScrn)Marshal.PtrToStructure( pcSetupScrn, typeof( cSetupScrn));
				return tmpSetupScrn;
			}
			set{
				try
				{
					if( pcSetupScrn != System.IntPtr.Zero )
					{
						System.Runtime.InteropServices.Marshal.FreeHGlobal( pcSetupScrn );
						pcSetupScrn = System.IntPtr.Zero;
					}
					
					// Exceptions are swallowed. A failed set can leave the pointer zero if
					// allocation failed, or pointing at an unfilled block if the copy failed.
					pcSetupScrn = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(value));
					Marshal.StructureToPtr( value, pcSetupScrn, false);
				}
				catch(Exception)
				{
				}
			}
		}
		
	    /// <summary>
	    /// ΥܿOpenApiBase.DevPanel_AddrSetupScrnΰݥλλ
	    /// </summary>
		~cEventArgs_DevPanel_AddrSetupScrn()
		{
			if( pcSetupScrn != System.IntPtr.Zero )
					System.Runtime.InteropServices.Marshal.FreeHGlobal( pcSetupScrn );
		}
	}
}
