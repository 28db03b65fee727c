/*
 * Runs the start menu's main window: while the splash screen is shown it adds a version item to
 * the system menu and checks for a start menu update, closing the window if an update program is
 * launched. Once the window is shown, it opens the D00100 dialog in startup mode until that dialog
 * has once returned OK, then calls RefreshView. RefreshView reloads license data into the
 * AppDataModel singleton and rebuilds the launch panel, the install list and the news page. The
 * click handlers then read back what RefreshView stored in each control's Tag. NewsWebBrowser
 * hooks the browser's DWebBrowserEvents2 events so that new-window requests from the news page go
 * to the default browser.
 */
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Bra.Client.App.StartMenu.Config;
using Bra.Client.App.StartMenu.Utilities;

namespace Bra.Client.App.StartMenu.Forms
{
    /// <summary>
    /// BRAスタートメニュー(メイン画面)
    /// </summary>
    public partial class D00010 : TopLevelForm
    {
        /// <summary>
        /// システムメニュー「バージョン情報」のコマンドID
        /// </summary>
        private const uint SystemMenuVersionId = 0x0100;

        /// <summary>
        /// コンストラクタ
        /// </summary>
        public D00010()
        {
            // デザイナで生成されたコードを実行
            InitializeComponent();
            this.Icon = Properties.Resources.BRAStartMenu;
            // wbNews raises NewWindowRequested from NewsWebBrowser's event sink with the requested
            // URL.
            this.wbNews.NewWindowRequested += this.wbNews_NewWindowRequested;
        }

        #region 画面イベント
        /// <summary>
        /// オンロードイベント処理(スプラッシュ画面の表示中に、スタートメニューの更新を確認する)
        /// </summary>
        private void D00010_Load(object sender, EventArgs e)
        {
            // システムメニューにバージョン情報を追加する
            try
            {
                // A failure here is only logged, so the update check below still runs.
                SystemMenu.AddStringSystemMenuItem(this.Handle, SystemMenuVersionId, "バージョン情報(&A)...", true);
            }
            catch (Exception ex)
            {
                LogWriter.WriteErrorLog(this, "D00010_Load", ex);
            }

            // スタートメニューの更新
            StartMenuUpdateController controller = new StartMenuUpdateController();
            // None means no message; it stays None for any result not listed below, including an
            // up-to-date start menu.
            MessageID messageID = MessageID.None;
            switch (controller.Update(this))
            {
                case StartMenuUpdateController.Result.Updated:
                    // 更新プログラムを起動して終了する
                    ExecProcess.StartStartMenuUpdate(this.Handle, controller.SetupProgramPath);
                    // Load returns right after Close, so nothing else in this handler runs.
                    this.Close();
                    return;
                case StartMenuUpdateController.Result.NetworkError:
                    messageID = MessageID.BSMS_1100;
                    break;
                case StartMenuUpdateController.Result.DownloadBusy:
                    messageID = MessageID.BSMS_1110;
                    break;
                case StartMenuUpdateController.Result.DownloadError:
                    messageID = MessageID.BSMS_1120;
                    break;
                case StartMenuUpdateController.Result.Error:
                    messageID = MessageID.BSMS_1130;
                    break;
            }
            if (messageID != MessageID.None)
            {
                // The splash is closed before the message box is shown.
                FormSplash.CloseSplash();
                AppMessage.Show(this, messageID);
            }
        }

        /// <summary>
        /// 表示後の処理(初回起動時のライセンス設定と画面の表示)
        /// </summary>
        private void D00010_Shown(object sender, EventArgs e)
        {
            FormSplash.CloseSplash();

            // 初回起動時はBRAライセンス設定を表示する
            OperationConfig operationConfig = new OperationConfig(AppDataModel.Instance.ProgramFolder);
            // Started is saved as true only after the dialog returns OK, so a cancelled dialog
            // appears again on the next start.
            if (!operationConfig.Started)
            {
                using (D00100 dlg = new D00100(D00100.Mode.Startup, AppDataModel.Instance.LicenseKey))
                {
                    if (dlg.ShowDialog(this) == DialogResult.OK)
                    {
                        // ライセンス設定で契約情報表示履歴が変わることがあるため読み直す
                        operationConfig.Read();
                        operationConfig.Started = true;
                        operationConfig.Save();
                    }
                }
            }

            // Runs whether or not the license dialog was shown or accepted.
            this.RefreshView();
        }

        /// <summary>
        /// システムメニューの処理
        /// </summary>
        protected override void WndProc(ref Message m)
        {
            // The low four bits of WParam are masked off, as Win32 requires for WM_SYSCOMMAND, so
            // the custom ID must end in a zero hex digit: 0x0100 & 0xFFF0 is still 0x0100 and
            // matches.
            if (m.Msg == SystemMenu.WM_SYSCOMMAND && ((uint)m.WParam.ToInt64() & 0xFFF0) == SystemMenuVersionId)
            {
                MessageBox.Show(this, string.Format("{0}\r\nVersion {1}", ProgramDisplayName.StartMenu, AppDataModel.Instance.FileVersion),
                    "バージョン情報", MessageBoxButtons.OK, MessageBoxIcon.Information);
                // Returning without calling base keeps the system from handling the custom command
                // itself.
                return;
            }
            base.WndProc(ref m);
        }
        #endregion

        #region 設定メニュー
        /// <summary>
        /// 「設定」ボタン(メニューを表示する)
        /// </summary>
        private void btnSetting_Click(object sender, EventArgs e)
        {
            // Opens the menu at (0, Height) in the button's coordinates, just below its
            // bottom-left corner.
            this.cmsSetting.Show(this.btnSetting, 0, this.btnSetting.Height);
        }

        /// <summary>
        /// 「BRAライセンス設定」
        /// </summary>
        private void mnuLicenseSetting_Click(object sender, EventArgs e)
        {
            using (D00100 dlg = new D00100(D00100.Mode.Menu, AppDataModel.Instance.LicenseKey))
            {
                if (dlg.ShowDialog(this) == DialogResult.OK)
                {
                    this.RefreshView();
                }
            }
        }

        /// <summary>
        /// 「お知らせ設定」(ライセンスが有効で連絡方法を取得できた場合のみ)
        /// </summary>
        private void mnuNoticeSetting_Click(object sender, EventArgs e)
        {
            AppDataModel model = AppDataModel.Instance;
            // Without a valid license or contact info, a message is shown instead of the dialog.
            if (model.LicenseStatus != LicenseStatusType.ValidLicense || model.ContactInfo == null)
            {
                AppMessage.Show(this, MessageID.BSMS_1010);
                return;
            }
            using (D00110 dlg = new D00110(D00110.Mode.D00010, model.LicenseKey, Convert.ToInt32(model.LicenseInfo.UserGroupingCode)))
            {
                dlg.ShowDialog(this);
            }
        }

        /// <summary>
        /// 「ネットワーク設定」
        /// </summary>
        private void mnuNetworkSetting_Click(object sender, EventArgs e)
        {
            using (D00120 dlg = new D00120())
            {
                dlg.ShowDialog(this);
            }
        }
        #endregion

        #region 起動タブ・インストールタブ
        /// <summary>
        /// 起動タブのプログラムをクリック(インストール済みなら起動、未インストールならダウンロードしてインストール)
        /// </summary>
        private void ProgramItem_Click(object sender, EventArgs e)
        {
            // The Tag is the ProgramInfo that RefreshView stored on each OldProgramUserControl.
            ProgramInfo info = (ProgramInfo)((Control)sender).Tag;
            // With no installed info on the item, the model is searched by the program's year.
            InstalledProgramInfo installed = info.InstalledInfo ?? AppDataModel.Instance.GetInstalledProgramInfo(info.Year);
            if (installed != null)
            {
                // StartProgram reports failure by returning false, which is turned into a message.
                if (!ExecProcess.StartProgram(this.Handle, installed.ProgramPath))
                {
                    AppMessage.Show(this, MessageID.BSMS_1140);
                }
                return;
            }
            // For a program that is not installed, nothing happens without center info; otherwise
            // the master module is installed only after the user answers Yes.
            if (info.CenterInfo != null && AppMessage.Show(this, MessageID.BSMS_1160) == DialogResult.Yes)
            {
                this.InstallModule(info.CenterInfo.MasterProgramDisplayName, info.CenterInfo.MasterModuleFileName);
            }
        }

        /// <summary>
        /// インストールタブの「インストール」ボタン
        /// </summary>
        private void btnExec_Click(object sender, EventArgs e)
        {
            // A null Tag marks an installed-only row that has no installer. The message appears
            // only without a valid license; with a valid license the click is ignored.
            if (this.lvwExec.SelectedItems.Count == 0 || this.lvwExec.SelectedItems[0].Tag == null)
            {
                // ダウンロードはインターネット環境でのご利用(ライセンスが有効な場合)のみ
                if (AppDataModel.Instance.LicenseStatus != LicenseStatusType.ValidLicense)
                {
                    AppMessage.Show(this, MessageID.BSMS_1190);
                }
                return;
            }
            ListViewItem item = this.lvwExec.SelectedItems[0];
            this.InstallModule(item.Text, (string)item.Tag);
        }

        /// <summary>
        /// インストーラをダウンロードして実行する
        /// </summary>
        /// <param name="programName">プログラム表示名</param>
        /// <param name="serverFilePath">ダウンロードサーバ上のファイルパス</param>
        private void InstallModule(string programName, string serverFilePath)
        {
            // The temporary directory is removed in the finally block on every path, including
            // early returns and exceptions.
            string tempDirectory = SetupUtility.GetTempSubDirectory();
            try
            {
                DownloadFileInfo file = new DownloadFileInfo()
                {
                    ProgramName = programName,
                    ServerFilePath = serverFilePath,
                    LocalFilePath = Path.Combine(tempDirectory, Path.GetFileName(serverFilePath.Replace('\\', '/'))),
                    DownloadingMessage = string.Format("{0}をダウンロードしています。\r\nこのままお待ちください。", programName),
                };
                MessageID messageID = MessageID.None;
                switch (new FileDownload().Download(file, this))
                {
                    case FileDownload.Result.OK:
                        break;
                    case FileDownload.Result.Cancel:
                        // A cancelled download returns without any message.
                        return;
                    case FileDownload.Result.DownloadBusy:
                        messageID = MessageID.BSMS_1110;
                        break;
                    case FileDownload.Result.DownloadError:
                        messageID = MessageID.BSMS_1120;
                        break;
                    case FileDownload.Result.SaveError:
                        messageID = MessageID.BSMS_1180;
                        break;
                    // Any other result is reported with the general error message.
                    default:
                        messageID = MessageID.BSMS_1130;
                        break;
                }
                if (messageID != MessageID.None)
                {
                    AppMessage.Show(this, messageID);
                    return;
                }

                // A cancelled or failed installation surfaces as one of the two exceptions caught
                // below; any other exception passes on after the finally block.
                ExecProcess.ExecuteInstaller(file.LocalFilePath, BraInstaller.Parameter, true, this);
                AppMessage.Show(this, MessageID.BSMS_1230);
            }
            catch (InstallCancelledException)
            {
                AppMessage.Show(this, MessageID.BSMS_1210);
                return;
            }
            catch (InstallFailedException)
            {
                AppMessage.Show(this, MessageID.BSMS_1220);
                return;
            }
            finally
            {
                SetupUtility.RemoveTempSubDirectory(tempDirectory);
            }
            // Reached only after a successful install, so the lists are rebuilt only when
            // something may have changed.
            this.RefreshView();
        }
        #endregion

        #region ボタン
        /// <summary>
        /// 「サポートツール」ボタン
        /// </summary>
        private void btnSupportTool_Click(object sender, EventArgs e)
        {
            if (!ExecProcess.StartSupportTool(this.Handle))
            {
                AppMessage.Show(this, MessageID.BSMS_1270);
            }
        }

        /// <summary>
        /// 「ブルーリターンA2014以前」ボタン
        /// </summary>
        private void btnLauncher_Click(object sender, EventArgs e)
        {
            if (!ExecProcess.StartLauncher(this.Handle))
            {
                AppMessage.Show(this, MessageID.BSMS_1290);
            }
        }
        #endregion

        #region 表示
        /// <summary>
        /// ライセンス情報を取得し直して、起動タブ、インストールタブ、お知らせを表示する
        /// </summary>
        private void RefreshView()
        {
            AppDataModel model = AppDataModel.Instance;
            // The default cursor comes back even if loading throws; the exception then passes to
            // the caller.
            this.Cursor = Cursors.WaitCursor;
            try
            {
                model.LoadLicenseInfoAll();
            }
            finally
            {
                this.Cursor = Cursors.Default;
            }

            // 起動タブ
            this.flpLaunch.SuspendLayout();
            // Disposing a control also removes it from its parent's Controls collection, so the
            // count drops each pass and the loop ends with the old items disposed, not just
            // detached.
            while (this.flpLaunch.Controls.Count > 0)
            {
                this.flpLaunch.Controls[0].Dispose();
            }
            // Each item's Tag carries its ProgramInfo for ProgramItem_Click.
            foreach (ProgramInfo info in model.ProgramInfoList)
            {
                OldProgramUserControl item = new OldProgramUserControl();
                item.ProgramName = info.ProductName;
                item.Tag = info;
                item.Click += this.ProgramItem_Click;
                this.flpLaunch.Controls.Add(item);
            }
            this.flpLaunch.ResumeLayout();

            // インストールタブ
            this.lvwExec.BeginUpdate();
            this.lvwExec.Items.Clear();
            // A program with center info gets a master row, plus a patch row when PatchProgramName
            // is not empty. Without center info it gets an installed-only row with a null path.
            // Programs with neither are skipped.
            foreach (ProgramInfo info in model.ExecProgramInfoList)
            {
                if (info.CenterInfo != null)
                {
                    this.AddExecItem(info.CenterInfo.MasterProgramDisplayName, info.CenterInfo.MasterModuleVersion, info.CenterInfo.MasterModuleFileName);
                    if (!String.IsNullOrEmpty(info.CenterInfo.PatchProgramName))
                    {
                        this.AddExecItem(info.CenterInfo.PatchProgramDisplayName, info.CenterInfo.PatchModuleVersion, info.CenterInfo.PatchModuleFileName);
                    }
                }
                else if (info.InstalledInfo != null)
                {
                    // インストール済みのみ(インストーラなし)
                    this.AddExecItem(info.ProductName, info.InstalledInfo.Version, null);
                }
            }
            // These four installers are listed only with a valid license, with an empty version
            // column.
            if (model.LicenseStatus == LicenseStatusType.ValidLicense)
            {
                this.AddExecItem(ProgramDisplayName.StartMenu, string.Empty, DownloadServer.StartMenuInstallerFileName);
                this.AddExecItem(ProgramDisplayName.CrystalReports, string.Empty, DownloadServer.CrystalReportsFileName);
                this.AddExecItem(ProgramDisplayName.CrystalReportsBefore2014, string.Empty, DownloadServer.CrystalReportsBefore2014FileName);
                this.AddExecItem(ProgramDisplayName.PastYearBatchUpdateInstaller, string.Empty, DownloadServer.PastYearBatchUpdateInstallerFileName);
            }
            this.lvwExec.EndUpdate();

            // お知らせ
            TopicsPage page = model.TopicsPageInfo;
            try
            {
                // Without POST data the page is requested with a plain navigation; otherwise the
                // POST data and extra headers are sent.
                if (page.PostData == null)
                {
                    this.wbNews.Navigate(new Uri(page.Url));
                }
                else
                {
                    this.wbNews.Navigate(new Uri(page.Url), null, page.PostData, page.AdditionalHeaders);
                }
            }
            catch (Exception ex)
            {
                // Errors here, such as a URL that Uri cannot parse, are only logged and the rest
                // of the window stays usable.
                LogWriter.WriteErrorLog(this, "RefreshView", ex);
            }
        }

        /// <summary>
        /// インストールタブに項目を追加する
        /// </summary>
        private void AddExecItem(string programName, string version, string serverFilePath)
        {
            // A null version shows as an empty column.
            ListViewItem item = new ListViewItem(new string[] { programName, version ?? string.Empty });
            // InstallModule receives the Tag as the server path; btnExec_Click treats a null Tag
            // as not installable.
            item.Tag = serverFilePath;
            this.lvwExec.Items.Add(item);
        }

        /// <summary>
        /// お知らせから新しいウィンドウを開く場合は、既定のブラウザで開く
        /// </summary>
        private void wbNews_NewWindowRequested(object sender, string url)
        {
            // The URL comes from NewWindow3, which has already cancelled the browser's own window.
            ExecProcess.StartWebPage(this.Handle, url);
        }
        #endregion
    }

    /// <summary>
    /// お知らせ欄のブラウザ(新しいウィンドウを開く要求を URL 付きで通知する)
    /// </summary>
    internal class NewsWebBrowser : WebBrowser
    {
        /// <summary>
        /// 新しいウィンドウを開く要求(URL)
        /// </summary>
        public event Action<object, string> NewWindowRequested;

        /// <summary>
        /// Holds the event connection made in CreateSink, so DetachSink can disconnect it.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        protected override void CreateSink()
        {
            base.CreateSink();
            if (this.ActiveXInstance != null)
            {
                // Connects an EventSink to the ActiveX control's DWebBrowserEvents2 connection
                // point, only when the control exists.
                this.cookie = new AxHost.ConnectionPointCookie(this.ActiveXInstance, new EventSink(this), typeof(DWebBrowserEvents2));
            }
        }

        protected override void DetachSink()
        {
            if (this.cookie != null)
            {
                // The connection is released and cleared before the base class detaches its own
                // sink.
                this.cookie.Disconnect();
                this.cookie = null;
            }
            base.DetachSink();
        }

        /// <summary>
        /// DWebBrowserEvents2 のイベント受信
        /// </summary>
        [ClassInterface(ClassInterfaceType.None)]
        private class EventSink : StandardOleMarshalObject, DWebBrowserEvents2
        {
            private NewsWebBrowser browser;

            public EventSink(NewsWebBrowser browser)
            {
                this.browser = browser;
            }

            /// <summary>
            /// Setting cancel to true stops the browser from opening its own window; bstrUrl is
            /// passed on as the target URL.
            /// </summary>
            public void NewWindow3(ref object pDisp, ref bool cancel, uint dwFlags, string bstrUrlContext, string bstrUrl)
            {
                // ブラウザ内では開かず、要求元に渡す
                cancel = true;
                // Copying the handler to a local keeps the null check and the call on the same
                // delegate.
                Action<object, string> handler = this.browser.NewWindowRequested;
                if (handler != null)
                {
                    handler(this.browser, bstrUrl);
                }
            }
        }
    }
}
