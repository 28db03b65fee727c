// Stand-in for TatsuzinClient.Common.TccomShellExecute (the maker's support library, not to be
// had): starts a program, a document or a URL as the shell does, and tells the user, over the
// owner window, when it cannot be started.
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Windows.Forms;

namespace TatsuzinClient.Common
{
    /// <summary>
    /// オーナーウィンドウ付きのシェル実行
    /// </summary>
    public class TccomShellExecute
    {
        private IntPtr ownerHandle;

        public TccomShellExecute(IntPtr ownerHandle)
        {
            this.ownerHandle = ownerHandle;
        }

        /// <summary>
        /// ファイルを起動する
        /// </summary>
        public bool ExecuteWithMonitor(string fileName)
        {
            return this.ExecuteWithMonitor(new ProcessStartInfo(fileName));
        }

        /// <summary>
        /// プロセスを起動する。起動できなかった場合はその旨を表示して false を返す。
        /// </summary>
        public bool ExecuteWithMonitor(ProcessStartInfo psi)
        {
            try
            {
                using (Process.Start(psi))
                {
                }
                return true;
            }
            catch (Exception e)
            {
                if (!(e is Win32Exception) && !(e is InvalidOperationException))
                {
                    throw;
                }
                MessageBox.Show(Control.FromHandle(this.ownerHandle), string.Format("{0}\r\n{1}", psi.FileName, e.Message),
                    Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
        }
    }
}
