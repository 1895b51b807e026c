using System;
using System.Runtime.InteropServices;


namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
	/// <summary>
	/// DevPanel_RequestAddrList  Ϣ᤻׳ ˥ǥХ¦ ɥ쥹åפȿ
	/// </summary>
    [ClassInterface(ClassInterfaceType.AutoDual)]
    public class cEventArgs_DevPanel_RequestAddrList : EventArgs
	{
		/// <summary>
	    /// 䤤=True 䤤=False
	    /// </summary>
		public bool Next;
		/// <summary>
	    /// ǥХ˥󤷤ѡɤ
	    /// </summary>
		public string loginTicket;
		/// <summary>
	    /// ˥ǥХɥ쥹Υåǽ
	    /// </summary>
		public int AddrScrnIndex;
		/// <summary>
	    /// ɥ쥹åΰֹ
	    /// </summary>
		public int begin;
		/// <summary>
	    /// ɥ쥹åΰֹ
	    /// </summary>		
		public int end;
		
		/// <summary>
	    /// ErrеפΥȯʤˡ֤ͤ롣
	    /// </summary>			
		public int errcode;
		
		/// <summary>
	    /// C#ԲǤDevPanel_RequestAddrListΰݥ
	    /// </summary>		
		 private IntPtr pcAddrLst = System.IntPtr.Zero;
		
		/// <summary>
	    /// OpenApiBase.DevPanel_RequestAddrList()ӽФǽѤ
	    /// </summary>			
		private cAddressList tmpAddrLst;
	
		/// <summary>
	    /// ⲿޤ
	    /// </summary>
		public cAddressList AddrLst
		{
			get{
				// The read is unguarded, so exceptions from PtrToStructure pass to the caller.
				// Each call builds a new copy from the buffer.
				tmpAddrLst = (cAddressList)Marshal.PtrToStructure( pcAddrLst, typeof( cAddressList));
				return tmpAddrLst;
			}
			set{
				try
				{
					// The old buffer is freed before the new one is allocated, and exceptions in
					// the setter are discarded.
					if( pcAddrLst != System.IntPtr.Zero )
					{
						System.Runtime.InteropServices.Marshal.FreeHGlobal( pcAddrLst );
						pcAddrLst = System.IntPtr.Zero;
					}

					pcAddrLst = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(value));
					Marshal.StructureToPtr( value, pcAddrLst, false);
				}
				catch(Exception)
				{
				}
			}
		}
		
	    /// <summary>
	    /// ΥܿDevPanel_RequestAddrListΰݥλλ
	    /// </summary>
		~cEventArgs_DevPanel_RequestAddrList()
		{
			// The finalizer frees the buffer from the last set, skipping it while still zero.
			if( pcAddrLst != System.IntPtr.Zero )
					System.Runtime.InteropServices.Marshal.FreeHGlobal( pcAddrLst );
		}
	}
}
