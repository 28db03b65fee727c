/*
 * Asks the user to confirm, then blanks the stored license value under the machine-wide registry
 * key and reports success or failure in a message box.
 */
using System;
using Microsoft.Win32;
using System.Windows.Forms;

namespace BRAAuthentication
{
    internal class Program
    {
        private static void Main(string[] args)
        {
            //表示
            string localKey = @"SOFTWARE\BlueReturnA";
            string reg_name = "BraLicenseKey";
            DialogResult result = MessageBox.Show("[オンライン認証情報]を削除しますか？\n\nBRAライセンス設定を行わない場合、\nスタートメニューは自動更新されません。", "オンライン認証情報の削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information);
            if (result == DialogResult.Yes)
            {
                try
                {
                    // Opening a LocalMachine key for writing usually needs administrator rights; a
                    // denial throws and lands in the catch, which shows the failure dialog.
                    using (RegistryKey key = Registry.LocalMachine.OpenSubKey(localKey, true))
                    {
                        // When the key does not exist nothing is written, yet the completion
                        // message still appears.
                        if (key != null)
                        {
                            // The value is overwritten with an empty string rather than deleted,
                            // so the value name stays in the registry.
                            key.SetValue(reg_name, "");
                        }
                    }
                    MessageBox.Show("処理が完了しました。", "オンライン認証情報の削除確認", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
                catch (Exception) {
                    MessageBox.Show("処理に失敗しました。", "オンライン認証情報の削除確認", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }
    }
}
