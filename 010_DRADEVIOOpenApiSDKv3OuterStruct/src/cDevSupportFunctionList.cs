using System;

namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
	/// <summary>
	/// ǥХΥꥹȤѥ
	/// </summary>
	[Serializable]
	public struct cDevSupportFunctionList
	{
		/// <summary>
	    /// Ǽ륵åθ
	    /// </summary>			
		public Int16					ArraySize;
		/// <summary>
	    /// Хǡ
	    /// </summary>			
		public cDevSupportFunction[]	SupportFunction;
		/// <summary>
	    /// Хǡʤݥ
	    /// </summary>		
		[System.Xml.Serialization.XmlIgnore]
		public IntPtr                   SupportFunctionPtr;
		
		/// <summary>
	    /// ʬθΥʤĤפĤ
	    /// </summary>
		public void Init()
		{
            // ArraySize must be set first. Each entry starts as Off with function name None, and a
            // size of 0 gives an empty array.
            SupportFunction = new cDevSupportFunction[ArraySize];
			
			for ( int i = 0; i < ArraySize; i++ )
			{
                SupportFunction[i] = new cDevSupportFunction();
				SupportFunction[i].Enable       = eEnable.Off;      // (E1)ɬ
				SupportFunction[i].FunctionName = eDevSupportFunctionFunctionName.None; // (E1)ɬ
			}
		}
	}
}
