/*
 * Event arguments carrying one status structure in unmanaged memory, with its type chosen by
 * StatusType. EventStatus and EventStatusParaInf each own a separate block. Setting either one
 * frees that property's earlier block, allocates one sized for the value and copies the value in.
 * Reading marshals the block back as the type StatusType names. The finalizer frees both blocks.
 * StatusType must match what was written, because the getter picks the layout from StatusType
 * alone.
 */
using System;
using System.Runtime.InteropServices;


namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
	/// <summary>cEventArgs_Event ΠϢ᤻׳褹饹</summary>
	[ClassInterface( ClassInterfaceType.AutoDual )]
	public class cEventArgs_Event : EventArgs
	{
		/// <summary>
	    /// ƥơ֤Υѥ᡼Ÿ0󤫤8
	    /// </summary>
	    public eStatusType StatusType;
		
	    /// <summary>
	    /// ErrеפΥȯʤˡ֤ͤ롣
	    /// </summary>			
		public int errcode;
		
	    /// <summary>
	    /// ƥơΰݥ(ƥС)
	    /// </summary>
	    private IntPtr pcStatusInf  = System.IntPtr.Zero;   
		
		/// <summary>
	    /// ƥơΰݥѤΥꥢΥݥ(ƥС)
	    /// </summary>				
		private IntPtr pcStatusParaInf = System.IntPtr.Zero;   

		/// <summary>
	    /// ƥѤΥ֥
	    /// </summary>
		public object EventStatus
		{
			get
			{
				object tmpStatus = null;

				try
				{
					// Example: after a cJobStatusInf is set with StatusType JobStatus, the getter
					// returns a cJobStatusInf copy. If StatusType were then changed to Adf, the
					// same bytes would be read with the cAdfStatus layout. A StatusType value that
					// matches no case leaves the result null.
					switch ( StatusType )
					{
						case eStatusType.DeviceStatus:
							tmpStatus = (cDeviceStatus)Marshal.PtrToStructure(pcStatusInf, typeof(cDeviceStatus) );						
							break;
						case eStatusType.JobStatus:
							tmpStatus = (cJobStatusInf)Marshal.PtrToStructure(pcStatusInf, typeof(cJobStatusInf) );						
							break;
						case eStatusType.CounterInf:
							tmpStatus = (cTotalCounterInf)Marshal.PtrToStructure(pcStatusInf, typeof(cTotalCounterInf) );						
							break;
						case eStatusType.FeedTray:
							tmpStatus = (cFeedTrayStatusList)Marshal.PtrToStructure(pcStatusInf, typeof(cFeedTrayStatusList) );						
							break;
						case eStatusType.OutputTray:
							tmpStatus = (cOutputTrayStatusList)Marshal.PtrToStructure(pcStatusInf, typeof(cOutputTrayStatusList) );						
							break;
						case eStatusType.Adf:
							tmpStatus = (cAdfStatus)Marshal.PtrToStructure(pcStatusInf, typeof(cAdfStatus) );						
							break;
						case eStatusType.Platen:
							tmpStatus = (cPlaten)Marshal.PtrToStructure(pcStatusInf, typeof(cPlaten) );						
							break;
						case eStatusType.KeyDevice:
							tmpStatus = (cKeyDevice)Marshal.PtrToStructure(pcStatusInf, typeof(cKeyDevice) );						
							break;
						case eStatusType.JobTrace:
							tmpStatus = (cJobTrace)Marshal.PtrToStructure(pcStatusInf, typeof(cJobTrace));
							break;
					}
				}
				catch(Exception E)
				{
					System.Diagnostics.Debug.Print("EventStatus Get \n");
					System.Diagnostics.Debug.Print(E.StackTrace);
				}
				return tmpStatus;
			}
			set
			{
				try
				{
					if( pcStatusInf != System.IntPtr.Zero )
					{
						System.Runtime.InteropServices.Marshal.FreeHGlobal( pcStatusInf );    
						pcStatusInf = System.IntPtr.Zero;
					}
					
					// The size comes from the object passed in, so the block fits that object's
					// actual structure type whatever StatusType currently holds.
					pcStatusInf = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(value));
					Marshal.StructureToPtr( value, pcStatusInf, false);
				}
				catch(Exception E)
				{
					System.Diagnostics.Debug.Print(E.StackTrace);
				}
			}
		}

        /// <summary>
        /// ƥƽ񤭹ߤѤΥ֥
        /// </summary>
		public object EventStatusParaInf
		{
			get
			{
				object tmpStatus = null;

				try
				{
					// The second block is read with the same StatusType rules as EventStatus. The
					// two blocks are independent, so setting one leaves the other unchanged.
					switch ( StatusType )
					{
						case eStatusType.DeviceStatus:
							tmpStatus = (cDeviceStatus)Marshal.PtrToStructure(pcStatusParaInf, typeof(cDeviceStatus) );						
							break;
						case eStatusType.JobStatus:
							tmpStatus = (cJobStatusInf)Marshal.PtrToStructure(pcStatusParaInf, typeof(cJobStatusInf) );						
							break;
						case eStatusType.CounterInf:
							tmpStatus = (cTotalCounterInf)Marshal.PtrToStructure(pcStatusParaInf, typeof(cTotalCounterInf) );						
							break;
						case eStatusType.FeedTray:
							tmpStatus = (cFeedTrayStatusList)Marshal.PtrToStructure(pcStatusParaInf, typeof(cFeedTrayStatusList) );				break;
						case eStatusType.OutputTray:
							tmpStatus = (cOutputTrayStatusList)Marshal.PtrToStructure(pcStatusParaInf, typeof(cOutputTrayStatusList) );						
							break;
						case eStatusType.Adf:
							tmpStatus = (cAdfStatus)Marshal.PtrToStructure(pcStatusParaInf, typeof(cAdfStatus) );						
							break;
						case eStatusType.Platen:
							tmpStatus = (cPlaten)Marshal.PtrToStructure(pcStatusParaInf, typeof(cPlaten) );						
							break;
						case eStatusType.KeyDevice:
							tmpStatus = (cKeyDevice)Marshal.PtrToStructure(pcStatusParaInf, typeof(cKeyDevice) );						
							break;
						case eStatusType.JobTrace:
							tmpStatus = (cJobTrace)Marshal.PtrToStructure(pcStatusParaInf, typeof(cJobTrace));
							break;
					}
				}
				catch(Exception E)
				{
					System.Diagnostics.Debug.Print("!!!!!!!!!!GET!!!!!!!!!!!!\n");
					System.Diagnostics.Debug.Print(E.StackTrace);
				}
				return tmpStatus;
			}
			set
			{
				try
				{
					// As in EventStatus, the earlier block is released before a new one is made,
					// so repeated sets keep one allocation for this property.
					if( pcStatusParaInf != System.IntPtr.Zero )
					{
						System.Runtime.InteropServices.Marshal.FreeHGlobal( pcStatusParaInf );    
						pcStatusParaInf = System.IntPtr.Zero;
					}
					pcStatusParaInf = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(value));
					Marshal.StructureToPtr( value, pcStatusParaInf, false);
				}
				catch(Exception E)
				{
					System.Diagnostics.Debug.Print(E.StackTrace);
				}
			}
		}

        /// <summary>
        /// Хեν
        /// </summary>
		~cEventArgs_Event()
		{
			// Each pointer is checked on its own, since either property may never have been set.
			if( pcStatusInf != System.IntPtr.Zero )
				System.Runtime.InteropServices.Marshal.FreeHGlobal( pcStatusInf );    
			if( pcStatusParaInf != System.IntPtr.Zero )
				System.Runtime.InteropServices.Marshal.FreeHGlobal( pcStatusParaInf );    
		}
	}
}
