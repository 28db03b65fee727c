/*
 * Reads application settings from the HKLM SOFTWARE\BlueReturnA registry key: the license key
 * string and, for a given year, the installed program path, whose file version resource gives the
 * program version. Missing keys, missing values and exceptions while reading the registry produce
 * an empty string, false or null rather than an exception.
 */
using Microsoft.Win32;
using System.Diagnostics;
using System.IO;

namespace Bra.Client.Utility {
    internal class AppRegistry {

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
        /// <returns>取得したライセンスキー</returns>
        public static string GetBRALicenseKey()
        {
            string value = string.Empty;
            try
            {
                // Opens the key read-only; a null result means the key does not exist.
                using (RegistryKey key = Registry.LocalMachine.OpenSubKey( SubKey ) )
                {
                    if ( null == key ) return value;
                    // A missing value becomes empty; a value of another type makes the cast throw,
                    // which is caught and leaves the result empty.
                    value = (string)key.GetValue( BraLicenseKey ) ?? string.Empty;
                }
            }
            catch { }

            return value;
        }


        /// <summary>
        /// プログラムバージョンを取得する
        /// </summary>
        /// <param name="year">年度</param>
        /// <returns>プログラムバージョン</returns>
        public static string GetBRAProgramVersion( int year )
        {
            string path = string.Empty;
            // False means the key or the year's path value is missing or unreadable.
            if ( !GetBRAProgramPath( year, out path ) ) {
                return null;
            }

            // A registered path whose file is gone also yields null.
            if ( !File.Exists( path ) ) {
                return null;
            }

            FileVersionInfo VersionInfo = FileVersionInfo.GetVersionInfo( path );
           
            return VersionInfo.FileVersion;
        }

        /// <summary>
        /// プログラムパスを取得する
        /// </summary>
        /// <param name="year">年度</param>
        /// <param name="programPath">プログラムパス</param>
        /// <returns>true:成功, false:失敗</returns>
        public static bool GetBRAProgramPath( int year, out string programPath )
        {
            programPath = string.Empty;

            try
            {
                using ( RegistryKey key = Registry.LocalMachine.OpenSubKey( SubKey ) )
                {
                    if ( null == key ) return false;

                    string name = year.ToString() + ProgramPathSuffix;
                    // The cast throws for a non-string value, which the catch turns into false.
                    programPath = (string)key.GetValue( name );
                    if ( null == programPath ) return false;

                    return true;
                }
            }
            catch { return false; }
        }
    }
}
