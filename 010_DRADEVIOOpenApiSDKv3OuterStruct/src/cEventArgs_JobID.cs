/*
 * Event arguments that hold one job-status structure in an unmanaged block. Setting JobIDStatus
 * frees any earlier block, allocates one of the value's size and copies the value in. Reading
 * copies it back, and the finalizer frees the block. errcode is 64-bit here.
 */
using System;
using System.Runtime.InteropServices;


namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{

	/// <summary>
	/// JobID
	/// </summary>
	[ClassInterface( ClassInterfaceType.AutoDual ) ]
	public class cEventArgs_JobID : EventArgs
	{
		/// <summary>
	    /// ErrеפΥȯʤˡ֤ͤ롣
	    /// </summary>			
		public long errcode;

		/// <summary>
	    /// OpenApiBase.GetJobID()Υơݻ
	    /// </summary>
		private IntPtr pcJobStatusInf = System.IntPtr.Zero;

		/// <summary>
	    /// OpenApiBase.GetJobID()Υơ쥯饹
	    /// </summary>			
		private cJobStatusInf tmpJobStatusInf;
	
		/// <summary>
	    /// WebAPI  û
	    /// </summary>
		public cJobStatusInf JobIDStatus
		{
			get{
				// No try wraps this read, so a marshalling exception propagates to the caller.
				tmpJobStatusInf = (cJobStatusInf)Marshal.PtrToStructure( pcJobStatusInf, typeof( cJobStatusInf));
				return tmpJobStatusInf;
			}set{
				try
				{
					if( pcJobStatusInf != System.IntPtr.Zero )
					{
						System.Runtime.InteropServices.Marshal.FreeHGlobal( pcJobStatusInf );
						pcJobStatusInf = System.IntPtr.Zero;
					}
					
					// Allocation or copy exceptions are swallowed, which can leave the pointer
					// zero or pointing at an unfilled block.
					pcJobStatusInf = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(value));
					Marshal.StructureToPtr( value, pcJobStatusInf, false);
				}
				catch(Exception)
				{
				}
			}
		}
	    /// <summary>л
        /// OpenApiBase.GetJobID()Υơݻ
	    /// </summary>
		~cEventArgs_JobID()
		{
			if( pcJobStatusInf != System.IntPtr.Zero )
					System.Runtime.InteropServices.Marshal.FreeHGlobal( pcJobStatusInf );
		}
	}
}
