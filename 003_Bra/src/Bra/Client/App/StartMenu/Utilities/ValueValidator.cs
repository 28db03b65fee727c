/*
 * Validates settings text for the server name, port and transfer size, returning false instead of
 * throwing. An empty port or transfer-size string counts as valid, while an empty server name does
 * not.
 */
using System;

namespace Bra.Client.App.StartMenu.Utilities
{
    /// <summary>
    /// 入力値検証クラス
    /// </summary>
    public static class ValueValidator
    {
        /// <summary>
        /// TCP/IPポート番号値の最大値
        /// </summary>
        private const int maxPortNo = 65535;

        /// <summary>
        /// 転送サイズの最小値
        /// </summary>
        private const int minTransferSize = 512;

        /// <summary>
        /// 転送サイズの最大値
        /// </summary>
        private const int maxTransferSize = 2048;

        /// <summary>
        /// アドレス欄に入力された値が妥当かどうかを確認します
        /// </summary>
        /// <param name="serverName">アドレス欄に入力された文字列</param>
        /// <returns></returns>
        public static bool IsValidServerName(string serverName)
        {
            if (string.IsNullOrEmpty(serverName))
            {
                return false;
            }

            // Host syntax is checked by building an http URI; UriBuilder or its Uri property
            // throws on a host it cannot accept, and that maps to false.
            try
            {
                // スキーマ名をでっち上げて接続サーバ名（ホスト名orドメイン名orアドレス）の形式判定する
                _ = new UriBuilder("http", serverName).Uri.OriginalString;
            }
            catch
            {
                return false;
            }

            return true;
        }

        /// <summary>
        /// ポート番号欄に入力された値が妥当かどうかを確認します
        /// </summary>
        /// <param name="portNoString">ポート番号欄に入力された文字列</param>
        /// <returns></returns>
        public static bool IsValidPortNo(string portNoString)
        {
            // Null or empty means the field was left blank, which is accepted.
            if (!string.IsNullOrEmpty(portNoString))
            {
                int portNo;
                // int.TryParse accepts surrounding spaces and a leading sign, so " 80" and "+80"
                // pass.
                if (!int.TryParse(portNoString, out portNo))
                {
                    return false;
                }
                // The range is 0 to 65535 inclusive: "65535" passes, "70000" fails.
                if ((portNo < 0) || (maxPortNo < portNo))
                {
                    return false;
                }
            }

            return true;
        }

        /// <summary>
        /// 転送サイズ欄に入力された値が妥当かどうかを確認します
        /// </summary>
        /// <param name="transferSizeString">転送サイズ欄に入力された文字列</param>
        /// <returns></returns>
        public static bool IsValidTransferSize(string transferSizeString)
        {
            if (!string.IsNullOrEmpty(transferSizeString))
            {
                int transferSize;
                if (!int.TryParse(transferSizeString, out transferSize))
                {
                    return false;
                }
                // The range check is delegated to the int overload, so both overloads share one
                // range.
                if (!IsValidTransferSize(transferSize))
                {
                    return false;
                }
            }

            return true;
        }

        /// <summary>
        /// 転送サイズが妥当かどうかを確認します
        /// </summary>
        /// <param name="transferSize">転送サイズ欄</param>
        /// <returns></returns>
        public static bool IsValidTransferSize(int transferSize)
        {
            // The range is 512 to 2048 inclusive: 512 and 2048 pass, 511 and 2049 fail.
            if ((transferSize < minTransferSize) || (maxTransferSize < transferSize))
            {
                return false;
            }

            return true;
        }
    }
}
