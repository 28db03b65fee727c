/*
 * Helpers for update setup: comparing dotted version strings and managing a per-application folder
 * under the user's temp path. GetTempDirectory caches that folder's path and must run before
 * RemoveTempSubDirectory, which otherwise does nothing. GetTempSubDirectory creates named child
 * folders inside it.
 */
using System;
using System.IO;
using System.Reflection;
using System.Diagnostics;

namespace Bra.Client.App.StartMenu
{
    class SetupUtility
    {
        /// <summary>
        /// テンポラリフォルダパス
        /// </summary>
        private static string tempFolderPath = null;

        /// <summary>
        /// 2つのバージョン文字列を比較します。
        /// </summary>
        /// <param name="version1">バージョン文字列１</param>
        /// <param name="version2">バージョン文字列２</param>
        /// <returns>version1がversion2より新しい場合は正数、version1とversion2が同じ場合は0、version1がversion2より古い場合は負数を返す。</returns>
        public static int CompareVersion(string version1, string version2)
        {
            // Commas and dots both separate parts, so "1,2,3" and "1.2.3" compare equal.
            char[] sep = new char[] { ',', '.' };
            string[] version1part = version1.Split(sep);
            string[] version2part = version2.Split(sep);

            for (int i = 0; i < version1part.Length && i < version2part.Length; i++)
            {
                int version1value;
                int version2value;

                // A part that does not parse as an integer counts as 0, so "1.x" equals "1.0".
                if (!int.TryParse(version1part[i], out version1value))
                    version1value = 0;
                if (!int.TryParse(version2part[i], out version2value))
                    version2value = 0;

                // The first differing part decides: "1.2.10" against "1.2.9" returns 10 - 9 = 1.
                if (version1value != version2value)
                    return (version1value - version2value);
            }

            // When all shared parts are equal, the string with more parts counts as newer: "1.2"
            // against "1.2.0" returns 2 - 3 = -1.
            return version1part.Length - version2part.Length;
        }

        /// <summary>
        /// アプリケーションで使うテンポラリのトップフォルダを取得します。
        /// フォルダが無い場合は、作成します。
        /// </summary>
        /// <returns>テンポラリフォルダのパス</returns>
        public static string GetTempDirectory()
        {
            // The path is built once, as the user temp folder plus the assembly name, and reused
            // afterwards.
            if (tempFolderPath == null)
            {
                string parent = Path.GetTempPath();
                string myname = Assembly.GetExecutingAssembly().GetName().Name;
                tempFolderPath = Path.Combine(parent, myname);
            }
            // CreateDirectory runs on every call, so the folder is recreated if it was deleted; an
            // existing folder is left as is.
            Directory.CreateDirectory(tempFolderPath);
            return tempFolderPath;
        }

        /// <summary>
        /// アプリケーションで使うテンポラリのサブフォルダを新規作成し、そのパスを返します。
        /// </summary>
        /// <param name="prefix">ディレクトリ名の接頭語</param>
        /// <returns>テンポラリサブフォルダのパス</returns>
        public static string GetTempSubDirectory(string prefix = null)
        {
            // The name is the prefix, then the process ID in at least four hex digits, then
            // TickCount in eight: prefix "dl", ID 6699 and tick 74565 give "dl1A2B00012345".
            string subDirectoryName = String.Format("{0}{1:X4}{2:X8}", prefix ?? String.Empty, Process.GetCurrentProcess().Id, Environment.TickCount);
            string path = Path.Combine(GetTempDirectory(), subDirectoryName);
            Directory.CreateDirectory(path);

            return path;
        }

        /// <summary>
        /// アプリケーションで使うテンポラリのサブフォルダを削除します。
        /// </summary>
        public static void RemoveTempSubDirectory(string path)
        {
            // Nothing is deleted until GetTempDirectory has set the root path in this process.
            if (tempFolderPath == null)
                return;

            // サブフォルダが直下のフォルダか
            string fullpath = Path.GetFullPath(path);
            // The root folder itself, compared ignoring case, and any path not below it are
            // refused, so only folders under the temp root can be removed.
            if (String.Compare(tempFolderPath, fullpath, true) == 0)
                return;
            if (!fullpath.StartsWith(tempFolderPath + "\\"))
                return;

            try
            {
                // Deletes recursively; errors such as locked files are ignored, and the folder
                // stays in place.
                System.IO.Directory.Delete(fullpath, true);
            }
            catch
            {    // ignore...
            }
        }

    }
}
