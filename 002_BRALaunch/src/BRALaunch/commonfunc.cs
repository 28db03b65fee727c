/*
 * Starts BRAStartMenu.exe from the folder that holds the running assembly, ignoring any failure
 * such as a missing file.
 */
using System.Diagnostics;
using System.IO;
using System.Reflection;

namespace BRALaunch {
    public class commonfunc {

        /// <summary>
        /// 標準メニューランチャー起動
        /// </summary>
        public static void BRAStartMenuExec( ) {
            try {
                string startmenu_path;
                startmenu_path = "";

                // 標準メニューランチャー起動
                startmenu_path = System.IO.Path.GetDirectoryName( System.Reflection.Assembly.GetExecutingAssembly( ).Location );
                // The menu launcher is expected beside this program's own executable.
                startmenu_path = System.IO.Path.Combine(startmenu_path, "BRAStartMenu.exe");

                Process.Start(startmenu_path);
            } catch { }
        }
    }
}
