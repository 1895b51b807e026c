using System;

namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
    /// <summary>Input of Connect: the device address and the OpenAPI account.</summary>
    [Serializable]
    public struct cConnectionInf
    {
        public string IPAddress;
        public cConnectComInf ComInf;
    }

    [Serializable]
    public struct cConnectComInf
    {
        public string UserName;
        public string Password;
        /// <summary>Time-out in milliseconds.</summary>
        public int TimeOut;
    }

    /// <summary>Output of Connect.</summary>
    [Serializable]
    public struct cConnectOPData
    {
        public cConnectOPComInf ComInf;
    }

    [Serializable]
    public struct cConnectOPComInf
    {
        public string ProductID;
    }

    /// <summary>Input of Login.</summary>
    [Serializable]
    public struct cLoginInf
    {
        public eLoginType LoginType;
        public cLoginAuthInf LoginAuthInf;
    }

    [Serializable]
    public struct cLoginAuthInf
    {
        public bool UserEnable;
        public cLoginUser User;
    }

    [Serializable]
    public struct cLoginUser
    {
        /// <summary>LoginUserType value.</summary>
        public int UserType;
        public string Password;
    }

    /// <summary>Output of Login.</summary>
    [Serializable]
    public struct cLoginOPData
    {
    }

    /// <summary>Details of the last failed OpenAPI call.</summary>
    [Serializable]
    public struct cLastOpenAPIError
    {
        public string ErrorDetails;
    }
}
