// Stand-in for TatsuzinClient.Common.TccomShellExecute (the maker's support library, not to be
// had): starts a program, a document or a URL as the shell does and tells whether it started.
using System;
using System.ComponentModel;
using System.Diagnostics;

namespace TatsuzinClient.Common
{
    /// <summary>
    /// オーナーウィンドウ付きのシェル実行
    /// </summary>
    public class TccomShellExecute
    {
        /// <param name="ownerHandle">オーナーウィンドウ（この代替では昇格の確認画面がないため使わない）</param>
        public TccomShellExecute(IntPtr ownerHandle)
        {
        }

        /// <summary>
        /// ファイルを起動する
        /// </summary>
        public bool ExecuteWithMonitor(string fileName)
        {
            return this.ExecuteWithMonitor(new ProcessStartInfo(fileName));
        }

        /// <summary>
        /// プロセスを起動する
        /// </summary>
        /// <returns>true:起動した、false:起動できなかった</returns>
        public bool ExecuteWithMonitor(ProcessStartInfo psi)
        {
            try
            {
                using (Process.Start(psi))
                {
                }
                return true;
            }
            catch (Win32Exception)
            {
                return false;
            }
            catch (InvalidOperationException)
            {
                return false;
            }
        }
    }
}
