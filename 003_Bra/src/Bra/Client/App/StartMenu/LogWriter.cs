/*
 * Appends timestamped, Shift-JIS encoded entries to a log file that sits beside the executing
 * assembly and shares its name. Each public method takes a process-local mutex and resolves the
 * path and encoding on first use. It then opens the file in append mode, writes one block that
 * starts with a separator line, and closes the file again. Errors while writing are swallowed, so
 * a failed write is not passed on to the caller. Three overloads record errors, with or without an
 * exception, and WriteLog records plain trace messages.
 */
using System;
using System.IO;
using System.Text;
using System.Threading;
using System.Reflection;

namespace Bra.Client.App.StartMenu
{
    internal static class LogWriter
    {
        /// <summary>
        /// Set once InitializeLog has filled logFile and enc, and read only while the mutex is
        /// held.
        /// </summary>
        private static bool initialized = false;
        private static string logFile = string.Empty;
        /// <summary>
        /// The mutex has no name, so it serializes writers only among threads of this process, not
        /// between processes.
        /// </summary>
        private static Mutex mutex = new Mutex();
        private static Encoding enc = null;

        /// <summary>
        /// ログを初期化する
        /// </summary>
        private static void InitializeLog()
        {
            // InitializeLog takes no lock of its own; every caller runs it after WaitOne, which
            // keeps two threads from initializing at once. For example, an assembly Sample.exe in
            // C:\Tools logs to C:\Tools\Sample.log.
            if (!initialized)
            {
                // ログファイルのフルパスを作成
                Assembly asb = Assembly.GetExecutingAssembly();
                string myDir = Path.GetDirectoryName(asb.Location);
                string name = asb.GetName().Name;
                LogWriter.logFile = Path.Combine(myDir, name + ".log");

                // ログファイルはシフトJISでエンコードする。
                LogWriter.enc = Encoding.GetEncoding("Shift-JIS");

                // 初期化フラグをTrueに設定
                LogWriter.initialized = true;
            }
        }

        /// <summary>
        /// エラーログを記録する(エラーコードと任意のメッセージを記録する)
        /// </summary>
        /// <param name="errcode">エラーコード</param>
        /// <param name="message">任意のメッセージ</param>
        public static void WriteErrorLog(string errcode, string message)
        {
            try
            {
                // The release in the finally block pairs with this wait, so the lock is handed
                // back even when opening or writing the file fails.
                mutex.WaitOne();
                InitializeLog();

                // The true argument appends, so earlier entries survive, and the writer is
                // disposed after each entry, so no handle stays open between calls.
                using (StreamWriter sw = new StreamWriter(logFile, true, enc))
                {
                    DateTime time = System.DateTime.Now;

                    sw.WriteLine("================================================================================");
                    // The time uses the current culture's default format, and the milliseconds are
                    // padded to three digits, so 45 ms prints as 045.
                    sw.WriteLine("{0}.{1:d3} エラー発生", time, time.Millisecond);
                    sw.WriteLine("        ■ エラーコード：[{0}]", errcode);
                    sw.WriteLine("        ■ メッセージ  ：[{0}]", message);
                }
            }
            catch { }
            finally
            {
                mutex.ReleaseMutex();
            }
        }

        /// <summary>
        /// エラーログを記録する(エラーコードと任意のメッセージと発生した例外の内容を記録する)
        /// </summary>
        /// <param name="errcode">エラーコード</param>
        /// <param name="message">任意のメッセージ</param>
        /// <param name="e">発生した例外</param>
        public static void WriteErrorLog(string errcode, string message, Exception e)
        {
            // A null exception falls back to the two-argument overload, which writes the entry
            // without the exception header and trace.
            if (e == null)
            {
                WriteErrorLog(errcode, message);
                return;
            }

            try
            {
                mutex.WaitOne();
                InitializeLog();

                using (StreamWriter sw = new StreamWriter(logFile, true, enc))
                {
                    DateTime time = System.DateTime.Now;

                    sw.WriteLine("================================================================================");
                    sw.WriteLine("{0}.{1:d3} 発生例外[{2}] ({3})", time, time.Millisecond, e.GetType().Name, e.Message);
                    sw.WriteLine("        ■ エラーコード：[{0}]", errcode);
                    sw.WriteLine("        ■ メッセージ  ：[{0}]", message);
                    sw.WriteLine("        ------------------------------------------------------------------------");
                    sw.WriteLine("        ■ トレース情報：");
                    sw.WriteLine("        ------------------------------------------------------------------------");
                    // Exception.ToString includes the type, message, stack trace and any inner
                    // exceptions, which fills the trace section.
                    sw.WriteLine(e.ToString());
                }
            }
            catch { }
            finally
            {
                mutex.ReleaseMutex();
            }
        }

        /// <summary>
        /// エラーログを記録する(クラス+メソッドと例外を記録する)
        /// </summary>
        /// <param name="obj">対象オブジェクト</param>
        /// <param name="method">メソッド</param>
        /// <param name="e">発生した例外</param>
        public static void WriteErrorLog(Object obj, string method, Exception e)
        {
            try
            {
                mutex.WaitOne();
                InitializeLog();

                using (StreamWriter sw = new StreamWriter(logFile, true, enc))
                {
                    DateTime time = System.DateTime.Now;

                    sw.WriteLine("================================================================================");
                    // If e or obj is null, the dereference throws inside the try and the empty
                    // catch absorbs it; only the separator line already written reaches the file.
                    sw.WriteLine("{0}.{1:d3} 発生例外[{2}] ({3})", time, time.Millisecond, e.GetType().Name, e.Message);
                    // Only the runtime type's short name is logged, without its namespace.
                    sw.WriteLine("        ■ クラス名　　：[{0}]", obj.GetType().Name);
                    sw.WriteLine("        ■ メソッド名　：[{0}]", method);
                    sw.WriteLine("        ------------------------------------------------------------------------");
                    sw.WriteLine("        ■ トレース情報：");
                    sw.WriteLine("        ------------------------------------------------------------------------");
                    sw.WriteLine(e.ToString());
                }
            }
            catch { }
            finally
            {
                mutex.ReleaseMutex();
            }
        }


        /// <summary>
        /// ログを記録する(クラス+メソッドとメッセージを記録する)
        /// </summary>
        /// <param name="classname">クラス名</param>
        /// <param name="methodname">メソッド名</param>
        /// <param name="message">メッセージ</param>
        public static void WriteLog(string classname, string methodname, string message)
        {
            try
            {
                mutex.WaitOne();
                InitializeLog();

                using (StreamWriter sw = new StreamWriter(logFile, true, enc))
                {
                    DateTime time = System.DateTime.Now;

                    sw.WriteLine("================================================================================");
                    // The class and method names are the strings the caller passes; nothing is
                    // derived by reflection here.
                    sw.WriteLine("{0}.{1:d3} ログ出力  ■クラス名[{2}]   ■メソッド[{3}]", time, time.Millisecond, classname, methodname);
                    sw.WriteLine("        ■ メッセージ： {0}", message);
                }
            }
            catch { }
            finally
            {
                mutex.ReleaseMutex();
            }
        }
    }
}
