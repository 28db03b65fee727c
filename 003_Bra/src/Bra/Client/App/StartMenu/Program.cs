/*
 * Starts the start-menu application as a single instance per user session. Main installs handlers
 * for unhandled exceptions on the UI thread and elsewhere. It then uses PreviousProcess to look
 * for another process with the same name in the same session; if one exists, that process's window
 * is brought forward and this instance exits. Otherwise it shows the splash for the main dialog,
 * initializes the shared data model and runs the dialog modally. PreviousProcess finds the other
 * instance's window through NativeWindowList, which fills itself by enumerating top-level windows
 * through a filter predicate.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Windows.Forms;
using System.Threading;
using System.Globalization;
using System.Runtime.InteropServices;
using Bra.Client.App.StartMenu.Forms;
using Bra.Client.App.StartMenu.Utilities;
using TatsuzinClient.Common;

namespace Bra.Client.App.StartMenu
{
    /// <summary>
    /// スタートメニュー起動プログラム静的クラス
    /// </summary>
    static class Program
    {
        /// <summary>
        /// アプリケーションのメイン エントリ ポイントです。
        /// </summary>
        [STAThread]
        static void Main()
        {
            // UICultureを日本語に設定
            Thread.CurrentThread.CurrentUICulture = new CultureInfo("ja-JP");

            // UIスレッドで発生した例外を処理するイベントハンドラの追加
            System.Windows.Forms.Application.ThreadException += Application_ThreadException;
            // UI以外で発生した未処理の例外を処理するイベントハンドラの追加
            AppDomain.CurrentDomain.UnhandledException += CurrentDomain_UnhandledException;

            // すでにアプリケーションが起動しているかチェック
            PreviousProcess prevProcess = new PreviousProcess();
            // Another instance was found, so this one stops before creating any window; whether
            // activation succeeds is ignored.
            if (prevProcess.Process != null)
            {
                //すでに起動している場合、そのアプリケーションをアクティブにして終了
                prevProcess.Activate();
                return;
            }

            // Both calls must come before the first window is created, because
            // SetCompatibleTextRenderingDefault throws otherwise; that is why the dialog is
            // constructed only afterwards.
            System.Windows.Forms.Application.EnableVisualStyles();
            System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(false);

            // The dialog is built before the splash because ShowSplash takes it, but it is shown
            // only after the data model is ready.
            D00010 dlg = new D00010();

            //スプラッシュ画面表示
            FormSplash.ShowSplash(dlg);

            // データモデルの初期化 生成
            // 失敗した場合は強制終了
            try
            {
                // Initialization runs while the splash is visible; on failure the error is logged
                // and Main returns, so the start menu is never shown.
                AppDataModel.Instance.Initialize();
            }
            catch (Exception ex)
            {
                // The model instance is passed as the object, so the log records its type name,
                // and the Japanese text goes into the method-name field.
                LogWriter.WriteErrorLog(AppDataModel.Instance, "データモデルの初期化失敗", ex);
                return;
            }

            // スタートメニュー画面を表示する
            dlg.ShowDialog();
        }

        /// <summary>
        /// UIスレッドで発生した例外を処理するイベントハンドラ
        /// </summary>
        /// <param name="sender">イベントの送信者</param>
        /// <param name="e">イベントのデータ</param>
        private static void Application_ThreadException(object sender, ThreadExceptionEventArgs e)
        {
            // TccomErrorInfo turns the exception into a code and a message, which are joined with
            // a space and shown under the generic message BSMS_00010.
            TccomErrorInfo errInfo = new TccomErrorInfo();
            errInfo.SetErrorMessage(e.Exception);
            string message = string.Format("{0} {1}", errInfo.ErrorCode, errInfo.ErrorMessage);
            AppMessage.Show(MessageID.BSMS_00010, message);
            // Exit follows the message, so any UI-thread exception that reaches this handler ends
            // the application.
            System.Windows.Forms.Application.Exit();
        }

        /// <summary>
        /// UI以外で発生した未処理の例外を処理するイベントハンドラ
        /// </summary>
        /// <param name="sender">イベントの送信者</param>
        /// <param name="e">イベントのデータ</param>
        private static void CurrentDomain_UnhandledException(object sender, UnhandledExceptionEventArgs e)
        {
            TccomErrorInfo errInfo = new TccomErrorInfo();
            // The cast is needed because ExceptionObject is typed as object.
            errInfo.SetErrorMessage((Exception)e.ExceptionObject);
            string message = string.Format("{0} {1}", errInfo.ErrorCode, errInfo.ErrorMessage);
            AppMessage.Show(MessageID.BSMS_00010, message);
            // Handling matches the UI-thread handler; for exceptions on other threads the runtime
            // may still end the process after this handler returns.
            System.Windows.Forms.Application.Exit();
        }
    }
}

namespace Bra.Client.App.StartMenu.Utilities
{
    /// <summary>
    /// 1つ前のプロセスを取得するクラス
    /// </summary>
    class PreviousProcess
    {
        /// <summary>
        /// システムのWM_SYSCOMMANDのフラグ
        /// </summary>
        private const int WM_SYSCOMMAND = 0x112;
        /// <summary>
        /// システムのウィンドウの状態フラグ
        /// </summary>
        private const int SC_RESTORE = 0xF120;
        /// <summary>
        /// 拡張ウィンドウスタイルを取得する際に指定する値
        /// </summary>
        private const int GWL_EXSTYLE = -20;
        /// <summary>
        /// 拡張ウィンドウスタイルがタスクバーに表示されるウィンドウを
        /// 示しているかどうかを判断する際に利用する値
        /// </summary>
        private const int WS_EX_APPWINDOW = 0x00040000;

        /// <summary>
        /// すでに起動しているプロセス
        /// </summary>
        private Process process;
        /// <summary>
        /// Null when no other instance was found in this session; Main uses it to decide whether to
        /// exit.
        /// </summary>
        public Process Process
        {
            get
            {
                return process;
            }
        }

        /// <summary>
        /// コンストラクタ
        /// </summary>
        public PreviousProcess()
        {
            // Matching is by process name, so any process with the same executable name counts,
            // and the current process has to be excluded by its ID.
            Process current = Process.GetCurrentProcess();
            int currentProcessId = current.Id;
            int currentSessionId = current.SessionId;
            // The returned array includes this process itself.
            Process[] processes = Process.GetProcessesByName(current.ProcessName);

            // Array.Find returns the first match or null; copies in other sessions are ignored, so
            // each logged-on session can run its own instance.
            process = Array.Find(processes, 
                    delegate(Process p)
                    {
                        return (p.SessionId == currentSessionId)
                            && (p.Id != currentProcessId);
                    });
        }

        /// <summary>
        /// すでに起動しているプロセスのウィンドウをアクティブにする
        /// </summary>
        /// <returns></returns>
        public bool Activate()
        {
            // Returns false when there is no earlier process or no suitable window; otherwise it
            // returns the result of SetForegroundWindow.
            if (process == null)
                return false;

            IntPtr hwnd = FindMainWindow();
            if (hwnd == IntPtr.Zero)
                return false;

            return Activate(hwnd);
        }

        /// <summary>
        /// 指定したハンドルのウィンドウをアクティブにする
        /// </summary>
        /// <param name="hwnd"></param>
        /// <returns></returns>
        private bool Activate(IntPtr hwnd)
        {
            // A minimized window is first restored through WM_SYSCOMMAND with SC_RESTORE, because
            // bringing it to the foreground alone would leave it minimized.
            if (IsIconic(hwnd))
            {
                SendMessage(hwnd, WM_SYSCOMMAND, (IntPtr)SC_RESTORE, IntPtr.Zero);
            }
            // Windows can refuse a foreground change, in which case this returns false.
            return SetForegroundWindow(hwnd);
        }

        /// <summary>
        /// ウィンドウハンドルを取得
        /// </summary>
        /// <returns></returns>
        private IntPtr FindMainWindow()
        {
            IntPtr result = IntPtr.Zero;

            // The list holds only top-level windows owned by the other process, in enumeration
            // order.
            NativeWindowList windows = NativeWindowList.CreateByProcessId(process.Id);

            foreach (IntPtr hwnd in windows)
            {
                // The first window with WS_EX_APPWINDOW is taken as the main one; if none of the
                // process's windows has that style, the result stays IntPtr.Zero.
                int exstyle = GetWindowLong(hwnd, GWL_EXSTYLE);
                if ((exstyle & WS_EX_APPWINDOW) != 0)
                {
                    result = hwnd;
                    break;
                }
            }

            return result;
        }

        /// <summary>
        /// ウィンドウにメッセージを送信する
        /// </summary>
        /// <param name="hWnd"></param>
        /// <param name="Msg"></param>
        /// <param name="wParam"></param>
        /// <param name="lParam"></param>
        /// <returns>IntPtr</returns>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        private static extern IntPtr SendMessage(IntPtr hWnd, int Msg, IntPtr wParam, IntPtr lParam);

        /// <summary>
        /// ウィンドウが最小化されているかどうかを判断
        /// </summary>
        /// <param name="hWnd"></param>
        /// <returns>bool</returns>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        private static extern bool IsIconic(IntPtr hWnd);
        /// <summary>
        /// 指定したウィンドウをフォアグラウンドに表示します。
        /// </summary>
        /// <param name="hWnd"></param>
        /// <returns>bool</returns>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        private static extern bool SetForegroundWindow(IntPtr hWnd);
        /// <summary>
        /// 指定したウィンドウに関する情報を取得
        /// </summary>
        /// <param name="hWnd"></param>
        /// <param name="nIndex"></param>
        /// <returns>int</returns>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        private static extern int GetWindowLong(IntPtr hWnd, int nIndex);
    }

    /// <summary>
    /// ネイティブのウィンドウIDを操作する
    /// </summary>
    class NativeWindowList : List<IntPtr>
    {
        /// <summary>
        /// アンマネージドな方にメソッドポインターを渡す際に利用する
        /// </summary>
        /// <param name="hWnd"></param>
        /// <param name="lParam"></param>
        /// <returns></returns>
        private delegate bool EnumWindowsProc(IntPtr hWnd, IntPtr lParam);

        /// <summary>
        /// トップレベルウィンドウを列挙する
        /// </summary>
        /// <param name="lpEnumFunc"></param>
        /// <param name="lParam"></param>
        /// <returns>bool</returns>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        private static extern bool EnumWindows(EnumWindowsProc lpEnumFunc, IntPtr lParam);
       
        /// <summary>
        /// プロセスのIDとスレッドのIDを取得します
        /// </summary>
        /// <param name="hWnd"></param>
        /// <param name="lpdwProcessId"></param>
        /// <returns></returns>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        private static extern int GetWindowThreadProcessId(IntPtr hWnd, out int lpdwProcessId);

        /// <summary>
        /// 条件をクラスに渡す
        /// </summary>
        private Predicate<IntPtr> match;

        /// <summary>
        /// 取得したウィンドウのIDを返す
        /// </summary>
        /// <returns></returns>
        public static NativeWindowList Create()
        {
            // Accepts every handle, so the list holds all top-level windows.
            Predicate<IntPtr> match = (hWnd => true);
            return new NativeWindowList(match);
        }

        /// <summary>
        /// プロセスIDを指定して、ウィンドウのIDを取得する
        /// </summary>
        /// <param name="processId"></param>
        /// <returns>NativeWindowListのインスタンス</returns>
        public static NativeWindowList CreateByProcessId(int processId)
        {
            // GetWindowThreadProcessId fills in the owning process ID, and windows of other
            // processes fail the test.
            Predicate<IntPtr> match = (hWnd =>
                    {
                        int windowProcessId;
                        GetWindowThreadProcessId(hWnd, out windowProcessId);
                        return (windowProcessId == processId);
                    });
            return new NativeWindowList(match);
        }

        /// <summary>
        /// スレッドIDを指定して、ウィンドウのIDを取得
        /// </summary>
        /// <param name="threadId"></param>
        /// <returns>NativeWindowListのインスタンス</returns>
        public static NativeWindowList CreateByThreadId(int threadId)
        {
            // Here the function's return value, the owning thread ID, is compared instead of the
            // process ID it writes out.
            Predicate<IntPtr> match = (hWnd =>
                    {
                        int windowProcessId;
                        int windowThreadId
                            = GetWindowThreadProcessId(hWnd, out windowProcessId);
                        return windowThreadId == threadId;
                    });
            return new NativeWindowList(match);
        }

        /// <summary>
        /// プライベートコンストラクタ
        /// </summary>
        /// <param name="match">フィルターの条件</param>
        private NativeWindowList(Predicate<IntPtr> match)
        {
            // The predicate must be stored before EnumWindows runs, because the callback reads it;
            // enumeration finishes synchronously, so the list is complete when the constructor
            // returns.
            this.match = match;
            EnumWindows(new EnumWindowsProc(EnumWindowsCallback), IntPtr.Zero);
        }

        /// <summary>
        /// ネイティブのウィンドウ一覧を列挙するコールバック関数です。
        /// </summary>
        /// <param name="hWnd"></param>
        /// <param name="lParam"></param>
        /// <returns></returns>
        private bool EnumWindowsCallback(IntPtr hWnd, IntPtr lParam)
        {
            // Returning true for every handle keeps EnumWindows going to the last window.
            if (match(hWnd))
            {
                Add(hWnd);
            }
            return true;
        }
    }
}
