/*
 * Shows one borderless splash window at startup and closes it when the given main form is first
 * shown. The single instance lives in a static field, so ShowSplash does nothing while one is open
 * and CloseSplash clears the field before closing. The window is centred on the monitor under the
 * mouse cursor and, when possible, owned by a hidden dummy window so it stays off the taskbar.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Bra.Client.App.StartMenu.Forms
{
    /// <summary>
    /// スプラッシュ画面
    /// </summary>
    /// <remarks>
    /// 起動処理(データモデルの初期化、スタートメニューの更新確認)の間表示し、
    /// メイン画面が表示された時点で閉じる。
    /// </remarks>
    public partial class FormSplash : Form
    {
        /// <summary>
        /// 表示中のスプラッシュ画面
        /// </summary>
        private static FormSplash splash = null;

        /// <summary>
        /// タスクバーに表示しないためのオーナー
        /// </summary>
        private DummyWindow dummyOwner = null;

        /// <summary>
        /// コンストラクタ
        /// </summary>
        public FormSplash()
        {
            // デザイナで生成されたコードを実行
            InitializeComponent();
            this.lblVersion.Text = "Version " + AppDataModel.Instance.FileVersion;
        }

        /// <summary>
        /// スプラッシュ画面を表示する
        /// </summary>
        /// <param name="mainForm">メイン画面(表示されたらスプラッシュ画面を閉じる)</param>
        public static void ShowSplash(Form mainForm)
        {
            if (splash != null)
            {
                return;
            }
            splash = new FormSplash();
            mainForm.Shown += (sender, e) => CloseSplash();

            // マウスカーソルのあるモニタの中央に、ダミーウィンドウをオーナーにして表示する
            Rectangle area = Screen.FromPoint(Cursor.Position).WorkingArea;
            try
            {
                MonitorOperator.MonitorInfo info = MonitorOperator.GetMonitor(Cursor.Position);
                // Native monitor info replaces the Screen-based working area; if this or the dummy
                // owner fails, the error is logged and the splash is shown without an owner, using
                // whichever area was obtained.
                area = Rectangle.FromLTRB(info.rcWork.left, info.rcWork.top, info.rcWork.right, info.rcWork.bottom);
                splash.dummyOwner = new DummyWindow(area.Left, area.Top);
            }
            catch (Exception ex)
            {
                // ネイティブのウィンドウ操作が使えない環境では、そのまま表示する
                LogWriter.WriteErrorLog(splash, "ShowSplash", ex);
            }
            // Centres within the working area: for a 1920x1040 area at (0, 0) and the 420x200
            // splash, the location is (750, 420).
            splash.Location = new Point(area.Left + (area.Width - splash.Width) / 2, area.Top + (area.Height - splash.Height) / 2);
            if (splash.dummyOwner != null && splash.dummyOwner.Handle != IntPtr.Zero)
            {
                splash.Show(splash.dummyOwner);
            }
            else
            {
                splash.Show();
            }
            splash.Refresh();
            // Refresh and DoEvents paint the splash now instead of waiting for the message loop to
            // reach it.
            Application.DoEvents();
        }

        /// <summary>
        /// スプラッシュ画面を閉じる
        /// </summary>
        public static void CloseSplash()
        {
            if (splash == null)
            {
                return;
            }
            FormSplash closing = splash;
            // The field is cleared before closing so a repeated or re-entrant call returns early,
            // and the dummy owner's handle is destroyed only after the splash it owns has closed.
            splash = null;
            closing.Close();
            closing.Dispose();
            if (closing.dummyOwner != null)
            {
                closing.dummyOwner.DestroyHandle();
            }
        }
    }
}
