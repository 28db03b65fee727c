// Stand-in for TatsuzinClient.FileDownload (the maker's download-server client, not to be had).
// It copies files from the server address that Login is given: a folder (or file: URI) on this
// machine, or an http(s) address such as a loopback server; it holds no address of its own and
// keeps no accounts (the user and password are not checked).
using System;
using System.IO;
using System.Net;
using TatsuzinClient.Common;

namespace TatsuzinClient.FileDownload
{
    /// <summary>上書き指定</summary>
    public enum TcfdlOverWriteType
    {
        /// <summary>常に上書きする</summary>
        Always
    }

    /// <summary>ダウンロード進捗の通知</summary>
    /// <param name="receivedBytes">受信済みバイト数</param>
    /// <param name="totalBytes">全体のバイト数（不明な場合は -1）</param>
    public delegate void TcfdlProgressEventHandler(long receivedBytes, long totalBytes);

    /// <summary>サーバのダウンロードユーザー数が上限を超えた</summary>
    public class TcfdlDownloadUsersLimitException : TccomException
    {
        public TcfdlDownloadUsersLimitException()
            : base("ETCFDL_OVER_DOWNLOAD_USERS_LIMIT", "ダウンロードユーザー数が上限を超えています。")
        {
        }
    }

    /// <summary>
    /// ダウンロードマネージャ（プロセスに1つ）
    /// </summary>
    public class TcfdlDownloadManager
    {
        private static readonly TcfdlDownloadManager instance = new TcfdlDownloadManager();

        private IWebProxy proxy;
        private int divideSize = 512 * 1024;
        private Uri server;
        private volatile bool cancelRequested;

        /// <summary>ダウンロードの進捗（ダウンロードを実行するスレッドで通知）</summary>
        public event TcfdlProgressEventHandler ProgressChanged;

        private TcfdlDownloadManager()
        {
        }

        public static TcfdlDownloadManager GetInstance()
        {
            return instance;
        }

        /// <summary>
        /// 初期化（プロキシと分割サイズ）
        /// </summary>
        public void Initialize(bool useProxy, string proxyAddress, string proxyUser, string proxyPassword, string proxyPort, int divideSize)
        {
            this.proxy = null;
            if (useProxy && !string.IsNullOrEmpty(proxyAddress))
            {
                string address = string.IsNullOrEmpty(proxyPort) ? proxyAddress : proxyAddress + ":" + proxyPort;
                WebProxy webProxy = new WebProxy(address.Contains("://") ? address : "http://" + address);
                if (!string.IsNullOrEmpty(proxyUser))
                {
                    webProxy.Credentials = new NetworkCredential(proxyUser, proxyPassword);
                }
                this.proxy = webProxy;
            }
            this.divideSize = divideSize > 0 ? divideSize : 512 * 1024;
        }

        /// <summary>
        /// サーバへのログイン（アドレスの確認のみ）
        /// </summary>
        public void Login(string serverUrl, string user, string password)
        {
            Uri uri;
            if (string.IsNullOrEmpty(serverUrl) || !Uri.TryCreate(serverUrl, UriKind.Absolute, out uri))
            {
                throw new TccomException("ETCFDL_INVALID_SERVER_URL", string.Format("ダウンロードサーバのアドレスが不正です。[{0}]", serverUrl));
            }
            if (uri.IsFile && !Directory.Exists(uri.LocalPath))
            {
                throw new TccomException("ETCFDL_CONNECT_FAILED", string.Format("ダウンロードサーバに接続できません。[{0}]", serverUrl));
            }
            this.server = uri;
            this.cancelRequested = false;
        }

        public void Logout()
        {
            this.server = null;
        }

        /// <summary>
        /// 実行中のダウンロードを取り消す
        /// </summary>
        public void Cancel()
        {
            this.cancelRequested = true;
        }

        /// <summary>
        /// サーバ上の相対パス（\ 区切り）のファイルをローカルパスへダウンロードする
        /// </summary>
        public void DownloadFile(string serverPath, string localPath, TcfdlOverWriteType overWrite)
        {
            if (this.server == null)
            {
                throw new TccomException("ETCFDL_NOT_LOGGED_IN", "ダウンロードサーバにログインしていません。");
            }
            if (string.IsNullOrEmpty(localPath))
            {
                throw new TccomException("ETCFDL_INVALID_LOCAL_PATH", "保存先のパスが指定されていません。");
            }
            try
            {
                Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(localPath)));
            }
            catch (Exception e)
            {
                throw new TccomException("ETCFDL_CREATE_FOLDER_FAILED", string.Format("保存先のフォルダを作成できません。[{0}]", localPath), e);
            }

            this.cancelRequested = false;
            string relative = serverPath.Replace('\\', '/').TrimStart('/');
            string baseUrl = this.server.AbsoluteUri.EndsWith("/") ? this.server.AbsoluteUri : this.server.AbsoluteUri + "/";
            Uri source = new Uri(new Uri(baseUrl), relative);
            Stream input = null;
            WebResponse response = null;
            long total = -1;
            try
            {
                if (source.IsFile)
                {
                    input = File.OpenRead(source.LocalPath);
                    total = input.Length;
                }
                else
                {
                    WebRequest request = WebRequest.Create(source);
                    request.Proxy = this.proxy;
                    response = request.GetResponse();
                    total = response.ContentLength;
                    input = response.GetResponseStream();
                }
            }
            catch (WebException e)
            {
                HttpWebResponse http = e.Response as HttpWebResponse;
                if (http != null && http.StatusCode == HttpStatusCode.ServiceUnavailable)
                {
                    throw new TcfdlDownloadUsersLimitException();
                }
                throw new TccomException("ETCFDL_DOWNLOAD_FAILED", string.Format("ファイルをダウンロードできません。[{0}]", serverPath), e);
            }
            catch (IOException e)
            {
                throw new TccomException("ETCFDL_DOWNLOAD_FAILED", string.Format("ファイルをダウンロードできません。[{0}]", serverPath), e);
            }

            bool completed = false;
            try
            {
                using (input)
                using (response)
                {
                    FileStream output;
                    try
                    {
                        output = new FileStream(localPath, FileMode.Create, FileAccess.Write);
                    }
                    catch (Exception e)
                    {
                        throw new TccomException("ETCCOM_FT_WRITE_FILE_FAILED", string.Format("ファイルを書き込めません。[{0}]", localPath), e);
                    }
                    using (output)
                    {
                        byte[] buffer = new byte[this.divideSize];
                        long received = 0;
                        int read;
                        while (true)
                        {
                            if (this.cancelRequested)
                            {
                                throw new TccomException("ETCFDL_CANCELLED", "ダウンロードが取り消されました。");
                            }
                            try
                            {
                                read = input.Read(buffer, 0, buffer.Length);
                            }
                            catch (Exception e)
                            {
                                throw new TccomException("ETCFDL_DOWNLOAD_FAILED", string.Format("ファイルをダウンロードできません。[{0}]", serverPath), e);
                            }
                            if (read == 0) break;
                            try
                            {
                                output.Write(buffer, 0, read);
                            }
                            catch (Exception e)
                            {
                                throw new TccomException("ETCCOM_FT_WRITE_FILE_FAILED", string.Format("ファイルを書き込めません。[{0}]", localPath), e);
                            }
                            received += read;
                            TcfdlProgressEventHandler handler = this.ProgressChanged;
                            if (handler != null) handler(received, total);
                        }
                    }
                }
                completed = true;
            }
            finally
            {
                if (!completed)
                {
                    try { File.Delete(localPath); } catch { }
                }
            }
        }
    }
}
