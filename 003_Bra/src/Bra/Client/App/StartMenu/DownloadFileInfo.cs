namespace Bra.Client.App.StartMenu
{
	/// <summary>
	/// ファイルダウンロード情報を表現するクラスです。
	/// </summary>
	class DownloadFileInfo
	{
		/// <summary>
		/// ProgramNameプロパティを取得/設定します
		/// </summary>
		public string ProgramName { get; set; }

		/// <summary>
		/// ServerFilePathプロパティを取得/設定します
		/// </summary>
		public string ServerFilePath { get; set; }

		/// <summary>
		/// LocalFilePathプロパティを取得/設定します
		/// </summary>
		public string LocalFilePath { get; set; }

		/// <summary>
		/// DownloadingMessageプロパティを取得/設定します
		/// </summary>
		public string DownloadingMessage { get; set; }
	}
}
