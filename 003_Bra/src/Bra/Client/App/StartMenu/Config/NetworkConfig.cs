namespace Bra.Client.App.StartMenu.Config
{
  /// <summary>
  /// ネットワーク設定(プロキシと転送サイズ)。保存はライセンス認証機構のプロキシ情報で行う。
  /// </summary>
  public class NetworkConfig
  {
    /// <summary>プロキシを使用する</summary>
    public bool EnableProxy { get; set; }
    /// <summary>プロキシサーバ名</summary>
    public string ServerName { get; set; }
    /// <summary>プロキシのポート番号</summary>
    public string PortNo { get; set; }
    /// <summary>プロキシのユーザID</summary>
    public string UserID { get; set; }
    /// <summary>プロキシのパスワード</summary>
    public string Password { get; set; }
    /// <summary>プロキシサーバアドレス(サーバ名[:ポート番号])</summary>
    public string ProxyServerAddress { get; set; }
    /// <summary>ダウンロードの転送サイズ(KB)</summary>
    public int TransferSize { get; set; }
  }
}
