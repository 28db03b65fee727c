/*
 * Downloads one file described by a DownloadFileInfo. The tcfdl manager from GetInstance is set up
 * from the network settings, logged in to the download server, and handed to the modal D09000
 * form, which performs the transfer. The dialog outcome, or any exception raised along the way, is
 * mapped to a Result value. Logout runs in the finally block only when login got through.
 */
using System;
using System.Net.Sockets;
using System.Windows.Forms;
using System.Web;

using TatsuzinClient.FileDownload;
using Bra.Client.App.StartMenu.Forms;
using Bra.Client.App.StartMenu.Config;
using TatsuzinClient.Common;

namespace Bra.Client.App.StartMenu
{
	/// <summary>
	/// ファイルダウンロードを行うクラスです。
	/// </summary>
	class FileDownload
	{
		/// <summary>
		/// ダウンロード結果を表す列挙体です。
		/// </summary>
		public enum Result
		{
			/// <summary>
			/// 正常終了
			/// </summary>
			OK,

			/// <summary>
			/// キャンセル
			/// </summary>
			Cancel,

			/// <summary>
			/// サーバビジー
			/// </summary>
			DownloadBusy,

			/// <summary>
			/// ダウンロード・サーバエラー
			/// </summary>
			DownloadError,

			/// <summary>
			/// ファイル保存エラー
			/// </summary>
			SaveError,

			/// <summary>
			/// 致命的なエラー
			/// </summary>
			FatalError
		}

		/// <summary>
		/// tcfdlダウンロードマネージャです
		/// </summary>
		private TcfdlDownloadManager manager = TcfdlDownloadManager.GetInstance();

		/// <summary>
		/// ファイルダウンロードを行います。
		/// </summary>
		/// <param name="downloadFileInfo"></param>
		/// <param name="owner"></param>
		/// <returns></returns>
		public Result Download(DownloadFileInfo downloadFileInfo, IWin32Window owner)
		{
			// Stays FatalError for any dialog result other than OK, Cancel or Abort.
			var result = Result.FatalError;
			var isLogin = false;

			try
			{
				// ファイルダウンロードの初期化
				var networkConfig = AppDataModel.Instance.GetNetworkSetting();
				// TransferSize is multiplied by 1024 before it is passed, so a setting of 64
				// becomes 65536.
				this.manager.Initialize(
					networkConfig.EnableProxy,
					networkConfig.ProxyServerAddress,
					networkConfig.UserID,
					networkConfig.Password,
					string.Empty,
					networkConfig.TransferSize * 1024);

				this.manager.Login(AppDataModel.Instance.GetDownloadServerUrl(), "YOUR_DOWNLOAD_USER", "YOUR_DOWNLOAD_PASSWORD");
				// Set only after Login returns, so a failed Login skips the Logout in the finally
				// block.
				isLogin = true;

				// ダウンロードフォームの呼び出し
				var form = new D09000(this.manager);
				form.CancelButtonVisible = true;
				form.MessageText = downloadFileInfo.DownloadingMessage;
				form.Argument = downloadFileInfo;
				var formResult = form.ShowDialog(owner);
				if (formResult == DialogResult.OK)
				{
					result = Result.OK;
				}
				else if (formResult == DialogResult.Cancel)
				{
					result = Result.Cancel;
				}
				else if (formResult == DialogResult.Abort)
				{
					// Rethrows the error the form captured, so the catch blocks below classify it
					// like an error raised here.
					throw form.Error;
				}
			}
			catch (TccomException ex)
			{
				// Unlisted error codes fall to DownloadError; only exceptions other than
				// TccomException are logged, and they become FatalError.
				switch (ex.ErrorCode)
				{
					case "ETCFDL_INVALID_LOCAL_PATH":          // ダウンロード対象ファイルのローカルパスが指定されていない
					case "ETCFDL_CREATE_FOLDER_FAILED":        // 対象ファイルの格納先フォルダの作成に失敗
					case "ETCCOM_FT_WRITE_FILE_FAILED":        // 対象ファイルを書込めない
						result = Result.SaveError;
						break;
					case "ETCFDL_OVER_DOWNLOAD_USERS_LIMIT":   // サーバのダウンロードユーザーが多い
						result = Result.DownloadBusy;
						break;
					default:                                 // 上記以外はダウンロード・サーバエラー扱い。
						result = Result.DownloadError;
						break;
				}
			}
			catch (Exception ex)
			{
				result = Result.FatalError;

				LogWriter.WriteErrorLog(this, "Download", ex);
			}
			finally
			{
				if (isLogin)
				{
					try
					{
						// Logout failures are swallowed so they cannot replace the result already
						// chosen.
						this.manager.Logout();
					}
					catch
					{}
				}
			}

			return result;
		}
	}
}
