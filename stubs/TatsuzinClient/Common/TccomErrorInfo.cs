// Stand-in for TatsuzinClient.Common.TccomErrorInfo (the maker's support library, not to be had):
// turns any exception into an error code and a message text.
using System;

namespace TatsuzinClient.Common
{
    /// <summary>
    /// 例外からエラーコードとメッセージを取り出す
    /// </summary>
    public class TccomErrorInfo
    {
        /// <summary>ライブラリ外の例外のエラーコード</summary>
        private const string UnexpectedErrorCode = "ETCCOM_UNEXPECTED_ERROR";

        public string ErrorCode { get; private set; }

        public string ErrorMessage { get; private set; }

        public TccomErrorInfo()
        {
            this.ErrorCode = string.Empty;
            this.ErrorMessage = string.Empty;
        }

        /// <summary>
        /// 例外の内容を設定する（TccomException はそのコード、その他は共通コードと例外の型名）
        /// </summary>
        public void SetErrorMessage(Exception e)
        {
            TccomException tccom = e as TccomException;
            if (tccom != null)
            {
                this.ErrorCode = tccom.ErrorCode;
                this.ErrorMessage = tccom.Message;
            }
            else
            {
                this.ErrorCode = UnexpectedErrorCode;
                this.ErrorMessage = string.Format("{0}: {1}", e.GetType().FullName, e.Message);
            }
        }
    }
}
