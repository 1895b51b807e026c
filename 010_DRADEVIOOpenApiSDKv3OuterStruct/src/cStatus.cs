/*
 * Holds one image as a cComSize block plus its bytes typed as object, next to the sequential
 * status and job blocks that go through the Marshal class.
 */
using System;
using System.Runtime.InteropServices;

namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
    // Data of the status, job and image event arguments (cEventArgs_Event, cEventArgs_JobID,
    // cEventArgs_Image, cEventArgs_BoxJob), which copy them through unmanaged memory.

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cCBImageInfo
    {
        /// <summary>
        /// Code that reads ImageMem below casts it back to byte[]. A null gives a null array, and
        /// any other type throws InvalidCastException.
        /// </summary>
        public cComSize ImageSize;
        /// <summary>Image bytes (byte[]).</summary>
        public object ImageMem;
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cComSize
    {
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cDeviceStatus
    {
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cJobStatusInf
    {
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cTotalCounterInf
    {
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cFeedTrayStatusList
    {
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cOutputTrayStatusList
    {
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cAdfStatus
    {
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cPlaten
    {
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cKeyDevice
    {
    }

    [Serializable]
    [StructLayout(LayoutKind.Sequential)]
    public struct cJobTrace
    {
    }
}
