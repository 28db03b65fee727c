/*
 * Shows a download in progress and runs it on a BackgroundWorker once the dialog is shown. The
 * DownloadFileInfo in Argument goes to the worker, which has the download manager copy the server
 * file to the local path, and the manager's progress callback is turned into percentages for the
 * bar and label. When the worker finishes, the result becomes Cancel, Abort (with Error set) or
 * OK, and closing is refused while the worker runs.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Bra.Client.App.StartMenu.Utilities;
using TatsuzinClient.FileDownload;

namespace Bra.Client.App.StartMenu.Forms
{
    /// <summary>
    /// ダウンロード中
    /// </summary>
    /// <remarks>
    /// Argument(DownloadFileInfo)のファイルをダウンロードマネージャでダウンロードする。
    /// 結果は OK(完了)、Cancel(ユーザによる取消し)、Abort(エラー。Error に例外)。
    /// </remarks>
    public partial class D09000 : Dialog
    {
        /// <summary>
        /// 進捗の表示単位
        /// </summary>
        public enum StatusUnit
        {
            /// <summary>
            /// パーセント
            /// </summary>
            Percentage
        }

        /// <summary>
        /// ダウンロードマネージャ
        /// </summary>
        private TcfdlDownloadManager manager;

        /// <summary>
        /// ユーザによる取消し
        /// </summary>
        private bool cancelled = false;

        /// <summary>
        /// キャンセルボタンの表示
        /// </summary>
        public bool CancelButtonVisible
        {
            get { return this.btnCancel.Visible; }
            set { this.btnCancel.Visible = value; }
        }

        /// <summary>
        /// メッセージ
        /// </summary>
        public string MessageText
        {
            get { return this.lblMessage.Text; }
            set { this.lblMessage.Text = value; }
        }

        /// <summary>
        /// 進捗バーの表示
        /// </summary>
        public bool ProgressVisible
        {
            get { return this.prgDownload.Visible; }
            set { this.prgDownload.Visible = value; }
        }

        /// <summary>
        /// ダウンロードするファイル(DownloadFileInfo)
        /// </summary>
        public object Argument { get; set; }

        /// <summary>
        /// 進捗の表示単位
        /// </summary>
        public StatusUnit StatusMode { get; set; }

        /// <summary>
        /// ダウンロードで発生した例外
        /// </summary>
        public Exception Error { get; private set; }

        /// <summary>
        /// コンストラクタ
        /// </summary>
        /// <param name="manager">ダウンロードマネージャ</param>
        public D09000(TcfdlDownloadManager manager)
        {
            this.manager = manager;
            this.StatusMode = StatusUnit.Percentage;

            // デザイナで生成されたコードを実行
            InitializeComponent();
        }

        /// <summary>
        /// 表示時にダウンロードを開始する
        /// </summary>
        private void D09000_Shown(object sender, EventArgs e)
        {
            // キャンセルできない場合はシステムメニューの[閉じる]を無効化する
            if (!this.CancelButtonVisible)
            {
                try
                {
                    // A failure to disable the close item is only logged; FormClosing still
                    // refuses to close while the download runs.
                    SystemMenu.InvalidateSystemMenuClose(this.Handle);
                }
                catch (Exception ex)
                {
                    LogWriter.WriteErrorLog(this, "D09000_Shown", ex);
                }
            }
            // The progress handler is attached just before the worker starts and removed in
            // RunWorkerCompleted, so the caller's manager carries it only for this download.
            this.manager.ProgressChanged += this.manager_ProgressChanged;
            this.bgwDownload.RunWorkerAsync(this.Argument);
        }

        /// <summary>
        /// ダウンロード処理(バックグラウンド)
        /// </summary>
        private void bgwDownload_DoWork(object sender, DoWorkEventArgs e)
        {
            DownloadFileInfo info = (DownloadFileInfo)e.Argument;
            // Any exception thrown here surfaces as e.Error in RunWorkerCompleted; an existing
            // local file is always overwritten.
            this.manager.DownloadFile(info.ServerFilePath, info.LocalFilePath, TcfdlOverWriteType.Always);
        }

        /// <summary>
        /// 進捗の通知(ダウンロードのスレッドから)
        /// </summary>
        private void manager_ProgressChanged(long receivedBytes, long totalBytes)
        {
            // Runs on the download thread; ReportProgress carries the value to the UI thread.
            // Example: 512 of 2048 bytes gives 512 * 100 / 2048 = 25. A zero or unknown total
            // reports 0, and the cap of 100 keeps the value within the progress bar's default
            // range.
            int percent = (totalBytes > 0) ? (int)(receivedBytes * 100 / totalBytes) : 0;
            this.bgwDownload.ReportProgress(Math.Min(percent, 100));
        }

        /// <summary>
        /// 進捗の表示
        /// </summary>
        private void bgwDownload_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            this.prgDownload.Value = e.ProgressPercentage;
            this.lblStatus.Text = string.Format("{0}%", e.ProgressPercentage);
        }

        /// <summary>
        /// ダウンロード終了
        /// </summary>
        private void bgwDownload_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            this.manager.ProgressChanged -= this.manager_ProgressChanged;
            // A user cancel takes precedence over any error the cancelled download produced, so it
            // reports Cancel rather than Abort; Error is set only on the Abort path.
            if (this.cancelled)
            {
                this.DialogResult = DialogResult.Cancel;
            }
            else if (e.Error != null)
            {
                this.Error = e.Error;
                this.DialogResult = DialogResult.Abort;
            }
            else
            {
                this.DialogResult = DialogResult.OK;
            }
        }

        /// <summary>
        /// キャンセルボタン
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.cancelled = true;
            // Disabling the button keeps the manager from being cancelled twice; the dialog stays
            // open until the worker completes and sets the result.
            this.btnCancel.Enabled = false;
            this.manager.Cancel();
        }

        /// <summary>
        /// ダウンロード中は閉じない(キャンセル可能な場合は取消しとして扱う)
        /// </summary>
        private void D09000_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (this.bgwDownload.IsBusy)
            {
                // Closing from the title bar while downloading is refused; if cancelling is
                // allowed and not yet requested it acts as pressing Cancel, and the dialog then
                // closes from RunWorkerCompleted, when IsBusy is already false.
                e.Cancel = true;
                if (this.CancelButtonVisible && !this.cancelled)
                {
                    this.btnCancel_Click(sender, e);
                }
            }
        }
    }
}
