// Stand-in for the Bra.Client.License licence web-service client (the maker's library and server,
// not to be had). It contacts no server and always refuses: every call that checks, activates or
// reads a licence key, or asks the service for the download server, answers with the service's
// "key not found" refusal. The settings that stay on this machine (proxy info) are kept in
// <LocalApplicationData>/Bra.Client.License/Settings.xml.
using System;
using System.IO;
using System.Xml;

namespace Bra.Client.License
{
    /// <summary>ライセンス認証クライアント（代替：サーバには接続せず、常に拒否する）</summary>
    public class BcapLicenseAuthentication
    {
        /// <summary>キーが見つからない（サービスの拒否）</summary>
        private const string LicenseKeyNotFound = "EBCAP_LICENSEKEY_NOT_FOUND";

        /// <summary>初期化前の呼び出し</summary>
        private const string NotInitialized = "EBCAP_NOT_INITIALIZED";

        public bool Initialized { get; private set; }

        /// <summary>
        /// 初期化（サーバには接続しない）
        /// </summary>
        public void Initialize(string productVersion)
        {
            this.Initialized = true;
        }

        /// <summary>
        /// ダウンロードサーバのURL：ライセンスサービスに問い合わせる（断られる）
        /// </summary>
        public string GetDownloadServerUrl()
        {
            throw Refuse();
        }

        public bool ActivatableLicenseCheck(string licenseKey)
        {
            throw Refuse();
        }

        /// <summary>
        /// キーの整合性チェック：有効なキーはない
        /// </summary>
        public bool CheckLicenseKeyIntegrity(string licenseKey)
        {
            return false;
        }

        public void ActivateLicense(string licenseKey, string version, BcapUserProfile profile)
        {
            throw Refuse();
        }

        public BcapLicenseInfo GetLicenseInfo(string licenseKey, string version)
        {
            throw Refuse();
        }

        public BcapUserProfile GetUserProfile(string licenseKey)
        {
            throw Refuse();
        }

        public BcapModuleInfoList GetModuleInfoList(string licenseKey)
        {
            throw Refuse();
        }

        public string GetInformationPageInfo(string licenseKey, out byte[] postData, out string additionalHeaders)
        {
            postData = null;
            additionalHeaders = null;
            throw Refuse();
        }

        public void SetUserProfile(string licenseKey, BcapUserProfile profile)
        {
            throw Refuse();
        }

        /// <summary>
        /// この端末に保存したプロキシ設定を返す
        /// </summary>
        public BcapProxyInfo GetProxyInfo()
        {
            BcapProxyInfo info = new BcapProxyInfo();
            XmlElement proxy = LoadSettings().DocumentElement["Proxy"];
            if (proxy != null)
            {
                int size;
                info.IsUseProxy = proxy.GetAttribute("IsUseProxy") == "1";
                info.ServerName = proxy.GetAttribute("ServerName");
                info.ServerPort = proxy.GetAttribute("ServerPort");
                info.UserID = proxy.GetAttribute("UserID");
                info.Password = proxy.GetAttribute("Password");
                if (int.TryParse(proxy.GetAttribute("ForwardingDataSize"), out size))
                {
                    info.ForwardingDataSize = size;
                }
            }
            return info;
        }

        /// <summary>
        /// プロキシ設定をこの端末に保存する
        /// </summary>
        public void SetProxyInfo(BcapProxyInfo info)
        {
            XmlDocument doc = LoadSettings();
            XmlElement proxy = doc.DocumentElement["Proxy"];
            if (proxy == null)
            {
                proxy = (XmlElement)doc.DocumentElement.AppendChild(doc.CreateElement("Proxy"));
            }
            proxy.SetAttribute("IsUseProxy", info.IsUseProxy ? "1" : "0");
            proxy.SetAttribute("ServerName", info.ServerName ?? string.Empty);
            proxy.SetAttribute("ServerPort", info.ServerPort ?? string.Empty);
            proxy.SetAttribute("UserID", info.UserID ?? string.Empty);
            proxy.SetAttribute("Password", info.Password ?? string.Empty);
            proxy.SetAttribute("ForwardingDataSize", info.ForwardingDataSize.ToString());
            Directory.CreateDirectory(Path.GetDirectoryName(SettingsPath));
            doc.Save(SettingsPath);
        }

        #region private methods

        private static string SettingsPath
        {
            get
            {
                return Path.Combine(Path.Combine(
                    Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Bra.Client.License"), "Settings.xml");
            }
        }

        private static XmlDocument LoadSettings()
        {
            XmlDocument doc = new XmlDocument();
            if (File.Exists(SettingsPath))
            {
                doc.Load(SettingsPath);
            }
            else
            {
                doc.AppendChild(doc.CreateElement("Settings"));
            }
            return doc;
        }

        private void EnsureInitialized()
        {
            if (!this.Initialized)
            {
                throw new BcapBusinessException(NotInitialized, "ライセンス認証機構が初期化されていません。");
            }
        }

        /// <summary>
        /// サービスの拒否：どのキーも登録されていない
        /// </summary>
        private BcapException Refuse()
        {
            EnsureInitialized();
            return new BcapServiceException(LicenseKeyNotFound, "ライセンスキーが見つかりません。");
        }

        #endregion
    }
}
