using System;
using System.Runtime.InteropServices;

namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
    /// <summary>The panel asks to end an application session (logout), with the scan jobs it leaves.</summary>
    [ClassInterface(ClassInterfaceType.AutoDual)]
    public class cEventArgs_DevPanel_RequestDisconnect : EventArgs
    {
        /// <summary>Ticket handed out at the connect request (an integer as text).</summary>
        public string loginTicket;
        /// <summary>Jobs left on the panel.</summary>
        public cLeftJob LeftJob;
        /// <summary>Error code.</summary>
        public int errcode;
    }

    [Serializable]
    public struct cLeftJob
    {
        public int Num;
        public cAppScanJob[] AppScanJob;
    }

    [Serializable]
    public struct cAppScanJob
    {
        public int JobID;
        public int Index;
        public string Name;
    }
}
