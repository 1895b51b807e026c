using System;
using System.Runtime.InteropServices;

namespace DRADEVIO.OpenApiSDKv3.Outer.Struct
{
    /// <summary>参照データ構造</summary>
    [ClassInterface(ClassInterfaceType.AutoDual)]
    public class cEventArgs_DevPanel_RequestConnect : EventArgs
    {
        #region 変数

        /// <summary>ID</summary>
        public string ID;
        /// <summary>パスワード</summary>
        public string Password;
        /// <summary>インデックス</summary>
        public int Index;
        /// <summary>ログインチケット</summary>
        public string loginTicket;
        /// <summary>エラーコード</summary>
        public int errcode;

        #endregion

        #region コンストラクタ・デストラクタ

        /// <summary>コンストラクタ</summary>
        public cEventArgs_DevPanel_RequestConnect()
        {
        }

        /// <summary>デストラクタ</summary>
        ~cEventArgs_DevPanel_RequestConnect()
        {
        }

        #endregion
    }
}
