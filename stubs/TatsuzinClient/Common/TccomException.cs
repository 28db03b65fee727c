// Stand-in for TatsuzinClient.Common (the maker's general support library, not to be had):
// the library's exception, which carries an error code beside its message.
using System;
using System.Diagnostics;

namespace TatsuzinClient.Common
{
    /// <summary>
    /// エラーコード付きの例外
    /// </summary>
    public class TccomException : Exception
    {
        /// <summary>エラーメッセージ（派生クラスが追記する）</summary>
        protected string errorMessage;

        /// <summary>送出元のスタックフレーム</summary>
        protected StackFrame sourceStackFrame;

        /// <summary>エラーコード</summary>
        public string ErrorCode { get; private set; }

        public TccomException(string errorCode, string message)
            : this(errorCode, message, null)
        {
        }

        public TccomException(string errorCode, string message, Exception innerException)
            : base(message, innerException)
        {
            this.ErrorCode = errorCode;
            this.errorMessage = message;
            this.sourceStackFrame = new StackFrame(1, true);
        }

        public override string Message
        {
            get { return this.errorMessage; }
        }
    }
}
