/*
 * Reads and writes per-machine registry values for the installed program under one HKLM key. The
 * license key write and the listing of installed years are done here, while the license key read
 * and the per-year path and version lookups go to Bra.Client.Utility.AppRegistry. Failures in the
 * direct registry reads and writes are rethrown as RegistryAccessErrorException carrying only the
 * original message.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using Bra.Client.App.StartMenu;
using Microsoft.Win32;

namespace Bra.Client.Installer
{
    /// <summary>
    /// BRAのレジストリ(HKLM\SOFTWARE\BlueReturnA)操作クラス
    /// </summary>
    /// <remarks>
    /// ライセンスキーと年分ごとのプログラムパスの読み取りは BRALaunch と共通の
    /// Bra.Client.Utility.AppRegistry で行い、ここではスタートメニューが使う書き込みと一覧を扱う。
    /// </remarks>
    internal static class AppRegistry
    {
        /// <summary>
        /// レジストリキー
        /// </summary>
        private const string SubKey = @"SOFTWARE\BlueReturnA";

        /// <summary>
        /// ライセンスキー
        /// </summary>
        private const string BraLicenseKey = "BraLicenseKey";

        /// <summary>
        /// プログラムパスのサフィックス
        /// </summary>
        private const string ProgramPathSuffix = "Path";

        /// <summary>
        /// ライセンスキーを取得する
        /// </summary>
        /// <returns>ライセンスキー(未登録の場合は空文字)</returns>
        public static string GetBRALicenseKey()
        {
            return Bra.Client.Utility.AppRegistry.GetBRALicenseKey();
        }

        /// <summary>
        /// ライセンスキーを登録する
        /// </summary>
        /// <param name="licenseKey">ライセンスキー</param>
        public static void SetBRALicenseKey(string licenseKey)
        {
            try
            {
                using (RegistryKey key = Registry.LocalMachine.CreateSubKey(SubKey))
                {
                    // CreateSubKey opens the key or creates it if absent, and a null license key
                    // is stored as an empty string. Writing under HKLM needs sufficient rights,
                    // and any failure surfaces as RegistryAccessErrorException.
                    key.SetValue(BraLicenseKey, licenseKey ?? string.Empty);
                }
            }
            catch (Exception e)
            {
                throw new RegistryAccessErrorException(e.Message);
            }
        }

        /// <summary>
        /// インストールされている最新年分のプログラムバージョンを取得する
        /// </summary>
        /// <returns>バージョン(インストールされていない場合は空文字)</returns>
        public static string GetLatestBRAVersion()
        {
            List<InstalledProgramInfo> list = GetBRAProgramInfoList();
            // Relies on GetBRAProgramInfoList sorting newest year first, so element 0 is the
            // latest installed year.
            return (list.Count == 0) ? string.Empty : list[0].Version;
        }

        /// <summary>
        /// インストールされているプログラム情報の一覧を取得する(新しい年分から順)
        /// </summary>
        /// <returns>プログラム情報の一覧</returns>
        public static List<InstalledProgramInfo> GetBRAProgramInfoList()
        {
            List<InstalledProgramInfo> list = new List<InstalledProgramInfo>();
            string[] names;
            try
            {
                using (RegistryKey key = Registry.LocalMachine.OpenSubKey(SubKey))
                {
                    // A missing key means nothing is installed, so an empty list is returned
                    // instead of an error.
                    if (key == null) return list;
                    names = key.GetValueNames();
                }
            }
            catch (Exception e)
            {
                throw new RegistryAccessErrorException(e.Message);
            }

            // 「<年>Path」の値のうち、プログラムが存在するものをインストール済みとする
            foreach (string name in names)
            {
                int year;
                // The suffix is matched case-insensitively and the rest of the name must parse as
                // an integer: 2023Path yields 2023, while BraLicenseKey or a non-numeric prefix is
                // skipped.
                if (!name.EndsWith(ProgramPathSuffix, StringComparison.OrdinalIgnoreCase)
                    || !int.TryParse(name.Substring(0, name.Length - ProgramPathSuffix.Length), out year))
                {
                    continue;
                }
                InstalledProgramInfo info = GetBRAProgramInfo(year);
                if (info != null)
                {
                    list.Add(info);
                }
            }
            // Sorts descending by year, so 2021, 2023, 2022 becomes 2023, 2022, 2021.
            list.Sort((a, b) => b.Year - a.Year);
            return list;
        }

        /// <summary>
        /// 指定年分のインストールされているプログラム情報を取得する
        /// </summary>
        /// <param name="year">年分</param>
        /// <returns>プログラム情報(インストールされていない場合はnull)</returns>
        public static InstalledProgramInfo GetBRAProgramInfo(int year)
        {
            string path;
            // A year counts as installed only if its path is registered and the file exists there;
            // otherwise the result is null.
            if (!Bra.Client.Utility.AppRegistry.GetBRAProgramPath(year, out path) || !File.Exists(path))
            {
                return null;
            }
            // The product name comes from the executable's version resource; when that is blank, a
            // name built from the year is used, and a missing version becomes an empty string.
            string productName = FileVersionInfo.GetVersionInfo(path).ProductName;
            return new InstalledProgramInfo()
            {
                Year = year,
                Version = Bra.Client.Utility.AppRegistry.GetBRAProgramVersion(year) ?? string.Empty,
                ProductName = String.IsNullOrWhiteSpace(productName) ? string.Format("ブルーリターンＡ({0}年分版)", year) : productName,
                ProgramPath = path,
            };
        }
    }
}
