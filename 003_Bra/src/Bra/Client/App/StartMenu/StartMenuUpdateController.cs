/*
 * Checks a download server for a newer start-menu setup program and downloads it into the
 * application temp folder. Update initializes the shared download manager from the network
 * settings and logs in. It then asks NeedUpdate to fetch and read the server's version file, and
 * when the server version is newer it shows a progress dialog that performs the download. The
 * outcome, including each kind of failure, is reported as a Result value, and on Updated the local
 * setup path is exposed through SetupProgramPath. After a successful login the manager is logged
 * out however the update ends.
 */
using System;
using System.IO;
using System.Xml;
using System.Windows.Forms;
using TatsuzinClient.FileDownload;
using Bra.Client.App.StartMenu.Forms;
using Bra.Client.App.StartMenu.Config;
using Bra.Client.License;

namespace Bra.Client.App.StartMenu
{
    /// <summary>
    /// スタートメニュー更新コントローラクラス
    /// </summary>
    class StartMenuUpdateController
    {
        #region メンバ変数
        /// <summary>
        /// ダウンロードマネージャのインスタンスを取得し
        /// ダウンロード処理を実施します
        /// </summary>
        private TcfdlDownloadManager manager = TcfdlDownloadManager.GetInstance();
        #endregion

        #region プロパティ
        /// <summary>
        /// セットアッププログラム
        /// </summary>
        public string SetupProgramPath { get; private set; }
        #endregion

        #region コンストラクタ
        /// <summary>
        /// コンストラクタ
        /// </summary>
        public StartMenuUpdateController() { }
        #endregion

        #region publicメソッド
        /// <summary>
        /// 更新を行う
        /// </summary>
        /// <param name="owner">更新ダイアログのオーナー</param>
        /// <returns>更新結果</returns>
        public Result Update(IWin32Window owner)
        {
            // Stays Unknown if the dialog returns a result not handled below.
            Result result = Result.Unknown;
            // Set only after Login returns, so the finally block logs out only a session that was
            // actually opened.
            bool loginFlag = false;
            try
            {
                // 初期化/ログイン
                NetworkConfig networkConfig = AppDataModel.Instance.GetNetworkSetting();
                // The port argument is left empty; TransferSize is in kilobytes, so 512 becomes
                // 524288 bytes per chunk.
                this.manager.Initialize(
                    networkConfig.EnableProxy,       // プロキシ有効
                    networkConfig.ProxyServerAddress,// プロキシーサーバーアドレス
                    networkConfig.UserID,            // ProxyID
                    networkConfig.Password,          // Proxyパスワード
                    string.Empty,                    // プロキシポート：固定の80を使用するので不要
                    networkConfig.TransferSize * 1024); // ダウンロード分割サイズ（標準値512KB）

                // The credentials here are literal constants, not values taken from settings.
                this.manager.Login(AppDataModel.Instance.GetDownloadServerUrl(),
                                   /*ライセンス番号：固定値*/"LICENSE_NUMBER",
                                   /*ライセンスパスワード：固定値*/"LICENSE_PASSWORD");
                loginFlag = true;

                // 更新処理対象を取得
                string version = string.Empty;         // バージョン
                string setupProgramFile = string.Empty;// セットアッププログラム
                // Returning Nop here still passes through finally, so the session is logged out.
                if (!this.NeedUpdate(out version, out setupProgramFile))
                {
                    return Result.Nop;
                }
                // The server path joins the start-menu folder, the version and the file name with
                // backslashes; the local copy goes directly into the temp root under the same file
                // name.
                DownloadFileInfo downloadFile = new DownloadFileInfo();
                downloadFile.ServerFilePath = string.Format(@"{0}\{1}\{2}",
                                                            // program subfolder
                                                            DownloadServer.StartMenuFolderName,
                                                            version, setupProgramFile);
                downloadFile.LocalFilePath = Path.Combine(SetupUtility.GetTempDirectory(),
                                                          setupProgramFile);

                // スプラッシュ画面を閉じる
                FormSplash.CloseSplash();

                // 更新ダイアログを起動
                DialogResult dlgResult = new D09000(this.manager)
                {
                    CancelButtonVisible = false,
                    MessageText = "BRAスタートメニューの起動中\r\nこのままお待ちください。\r\n※この後「ユーザアカウント制御」画面が表示された場合は\r\n「はい」を選択してください。",
                    Argument = downloadFile,
                    ProgressVisible = false,
                    StatusMode = D09000.StatusUnit.Percentage
                }.ShowDialog(owner);
                // OK also stores the downloaded file path; Cancel and Abort map to user
                // cancellation and download error.
                if (dlgResult == DialogResult.OK)
                {
                    result = Result.Updated;
                    // SetupProgramPath is set only on this branch, so callers should read it only
                    // after Updated.
                    this.SetupProgramPath = downloadFile.LocalFilePath;
                }
                else if (dlgResult == DialogResult.Cancel)
                {
                    result = Result.CacelledByUser;
                }
                else if (dlgResult == DialogResult.Abort)
                {
                    result = Result.DownloadError;
                }
            }
            catch (InvalidVersionFileException ivfe)
            {
                // NeedUpdate raises this when the version file cannot be read or names a file
                // outside the temp folder.
                result = Result.Error;
                LogWriter.WriteErrorLog(this, "Update", ivfe);
            }
#region 例外：API呼び出しの結果エラー（ライセンス認証オブジェクトが正常に取得できない、ライセンス認証機構内で発生したエラー）
            catch (BcapBusinessException)
            {
                // License-side API errors are reported as network errors, the same as
                // communication failures, and are not logged.
                result = Result.NetworkError;
            }
            #endregion
#region 例外：通信エラー（ネットワーク系のエラー）
            catch (BcapNetworkException)
            {
                result = Result.NetworkError;
            }
            #endregion
#region 例外：ダウンロードエラー（上限超え）
            catch (TcfdlDownloadUsersLimitException)
            {
                // The server refused the request because of its download user limit.
                result = Result.DownloadBusy;
            }
            #endregion
            catch (Exception ex)
            {
                // Any other failure is logged and reported as Error, including one from Initialize
                // or Login before loginFlag is set.
                result = Result.Error;
                LogWriter.WriteErrorLog(this, "Update", ex);
            }
            finally
            {
                if (loginFlag)
                {
                    // ログアウト
                    manager.Logout();
                }
            }
            return result;
        }
        #endregion

        #region privateメソッド
        /// <summary>
        /// 更新要否を判定する
        /// </summary>
        /// <returns>更新要否判定
        /// true:更新必要
        /// false：更新不必要</returns>
        private bool NeedUpdate(out string version, out string programFile)
        {
            // The outputs stay empty unless an update is needed.
            version = string.Empty;
            programFile = string.Empty;

            // Version.xml取得
            string tempVersionFile = Path.Combine(SetupUtility.GetTempDirectory(), DownloadServer.StartMenuVersionFileName);
            string serverVersionFile = string.Format(@"{0}\{1}", DownloadServer.StartMenuFolderName, DownloadServer.StartMenuVersionFileName);
            // Always overwrites any copy left from an earlier run.
            this.manager.DownloadFile(serverVersionFile, tempVersionFile, TcfdlOverWriteType.Always);

            // VersionInfoファイルから値読み込み
            string serverVersion;
            string serverProgramFile;
            // A read failure becomes an exception, so Update logs it as Error instead of treating
            // it as no update.
            if (!this.VersionInfoRead(tempVersionFile, out serverVersion, out serverProgramFile))
            {
                // 読み込み失敗
                throw new InvalidVersionFileException(tempVersionFile);
            }

            // パラメータの初期化
            bool result = false;
            // With no recorded local version, an update is always assumed.
            if (string.IsNullOrEmpty(AppDataModel.Instance.FileVersion))
            {
                result = true;
            }
            else
            {
                // 現行Verと指定Verを比較
                result = (SetupUtility.CompareVersion(AppDataModel.Instance.FileVersion, serverVersion) < 0);
            }

            // 更新有りの場合はパラメータセット
            if (result)
            {
                // Reached only when the local version is older: local "1.0.3" against server
                // "1.0.10" compares 3 - 10 = -7, which is below 0.
                version = serverVersion;
                programFile = serverProgramFile;
            }
            return result;
        }

        /// <summary>
        /// ファイルを読み込んでVersionとファイル名を取得
        /// </summary>
        /// <param name="fileName">ファイル名</param>
        /// <param name="version">バージョン</param>
        /// <param name="setupProgramFile">セットアッププログラムのファイル名</param>
        /// <returns>true:読み込み成功
        /// false:読み込み失敗</returns>
        private bool VersionInfoRead(string fileName, out string version, out string setupProgramFile)
        {
            // Both outputs start empty, so every failure path leaves them defined.
            version = string.Empty;
            setupProgramFile = string.Empty;

            try
            {
                using (XmlReader reader = XmlReader.Create(fileName))
                {
                    // ReadToFollowing only moves forward, so SetupProgramFile must appear after
                    // the first Version element; ReadString takes each element's text.
                    if (!reader.ReadToFollowing("Version")) return false;
                    version = reader.ReadString();
                    if (!reader.ReadToFollowing("SetupProgramFile")) return false;
                    setupProgramFile = reader.ReadString();
                }
                // Rejects a file name that would resolve outside the temp folder, so the local
                // download path built from it stays inside that folder.
                if (!IsInsideTempDirectory(setupProgramFile)) return false;
                return true;
            }
            catch { }
            finally
            {
                // The downloaded version file is deleted in every case, including the successful
                // return above; a failed delete is ignored.
                try
                {
                    File.Delete(fileName);
                }
                catch { }
            }
            // Reached only when reading threw; the exception is swallowed.
            return false;
        }

        /// <summary>
        /// ファイル名がテンポラリフォルダ配下を指しているかを判定する
        /// </summary>
        /// <param name="fileName">ファイル名</param>
        /// <returns>true:テンポラリフォルダ配下
        /// false:テンポラリフォルダ外</returns>
        private static bool IsInsideTempDirectory(string fileName)
        {
            // Normalizing the base to exactly one trailing separator stops a sibling folder whose
            // name merely starts with the temp folder's name from matching the prefix.
            string baseDir = Path.GetFullPath(SetupUtility.GetTempDirectory())
                                 .TrimEnd(Path.DirectorySeparatorChar) + Path.DirectorySeparatorChar;
            string fullPath = Path.GetFullPath(Path.Combine(baseDir, fileName));
            // The path must be strictly longer than the base, so an empty name fails. "setup.exe"
            // passes, "..\setup.exe" resolves to the parent and fails, and an absolute name
            // elsewhere replaces the base in Path.Combine and fails.
            return fullPath.Length > baseDir.Length
                && fullPath.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase);
        }
        #endregion

        #region 戻り値
        /// <summary>
        /// 更新結果の列挙型
        /// </summary>
        public enum Result
        {
            /// <summary>
            /// 不正値
            /// </summary>
            Unknown,
            /// <summary>
            /// 更新なし
            /// </summary>
            Nop,
            /// <summary>
            /// 更新あり
            /// </summary>
            Updated,
            /// <summary>
            /// ユーザによる取消し
            /// </summary>
            CacelledByUser,
            /// <summary>
            /// 通信エラー
            /// </summary>
            NetworkError,
            /// <summary>
            /// ダウンロード忙しい、混んでいる
            /// </summary>
            DownloadBusy,
            /// <summary>
            /// ダウンロードエラー
            /// </summary>
            DownloadError,
            /// <summary>
            /// その他のエラー
            /// </summary>
            Error
        }
        #endregion
    }
}
