/*
 * Holds the start menu's shared state in one instance: the license key read from the registry, the
 * license check outcome, license and contact details, the two program lists and the topics page to
 * show. Initialize clears cached data and sets up the shared license client. LoadLicenseInfoAll
 * then fetches license info, contact info, program lists and the topics page in that order,
 * because each later step branches on the LicenseStatus the earlier steps leave behind. While
 * loading, license client exceptions from the license, contact and program list calls become a
 * LicenseStatusType instead of being thrown, and the list builders fall back to registry data when
 * the status is not ValidLicense. The other public methods wrap single license client calls for
 * the activation, contact and network settings screens.
 */
using Bra.Client.App.StartMenu.Config;
using Bra.Client.Installer;
using Microsoft.Win32;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace Bra.Client.App.StartMenu
{
    /// <summary>
    /// BRAスタートメニュー データモデルクラス
    /// </summary>
    /// <remarks>
    /// BRAスタートメニューの全画面で扱う共通データをまとめたモデルクラス
    /// </remarks>
    internal class AppDataModel
    {
        #region プロパティ
        /// <summary>
        /// スタートメニュー配置フォルダ
        /// </summary>
        public string ProgramFolder { get; private set; }
        /// <summary>
        /// スタートメニューバージョン
        /// </summary>
        public string FileVersion { get; private set; }
        /// <summary>
        /// ライセンスキー
        /// </summary>
        public string LicenseKey { get; private set; }
        /// <summary>
        /// ライセンスチェック結果
        /// </summary>
        public LicenseStatusType LicenseStatus { get; private set; }
        /// <summary>
        /// ライセンス情報
        /// </summary>
        public Client.License.BcapLicenseInfo LicenseInfo { get; private set; }
        /// <summary>
        /// 連絡方法情報
        /// </summary>
        public UserProfileInfoWithError ContactInfo { get; private set; }
        /// <summary>
        /// プログラム情報リスト(起動タブ用)
        /// </summary>
        public List<ProgramInfo> ProgramInfoList { get; private set; }
        /// <summary>
        /// プログラム情報リスト(実行タブ用)
        /// </summary>
        public List<ProgramInfo> ExecProgramInfoList { get; private set; }
        /// <summary>
        /// お知らせを開くためのURI
        /// </summary>
        public TopicsPage TopicsPageInfo { get; private set; }

        #endregion

        #region static変数
        /// <summary>
        /// One license client shared by every call in this class; several methods check Initialized
        /// and call Initialize with FileVersion before use, so they still work when Initialize
        /// failed earlier.
        /// </summary>
        private static readonly Client.License.BcapLicenseAuthentication braManage = new Client.License.BcapLicenseAuthentication();
        #endregion

        #region インスタンス変数
        /// <summary>
        /// Created when the type is first used, so the constructor's assembly lookups run only
        /// once; Instance hands out this same object every time.
        /// </summary>
        private static AppDataModel instance = new AppDataModel();
        /// <summary>
        /// Cache for GetDownloadServerUrl; a null or empty value means the URL has not been fetched
        /// yet, and Initialize clears it.
        /// </summary>
        private string downloadServerUrl = null;
        #endregion

        #region プロパティのアクセサ
        /// <summary>
        /// インスタンス
        /// </summary>
        public static AppDataModel Instance
        {
            get
            {
                return instance;
            }
        }
        #endregion

        #region メソッド
        /// <summary>
        /// Private so that the static instance is the only one; both values come from the executing
        /// assembly's file location, and FileVersion is that file's product version string, which
        /// is passed to the license client on initialization.
        /// </summary>
        private AppDataModel()
        {
            this.ProgramFolder = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location);
            this.FileVersion = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).ProductVersion;
        }

        /// <summary>
        /// 初期化処理
        /// </summary>
        public void Initialize()
        {
            // Clearing the cache makes the next GetDownloadServerUrl ask the server again after
            // re-initialization.
            this.downloadServerUrl = null;
            this.LicenseKey = AppRegistry.GetBRALicenseKey();
            // A missing or empty key sets Unregistered; a non-empty key leaves LicenseStatus
            // unchanged, for LoadLicenseInfoAll to decide.
            if (String.IsNullOrEmpty(this.LicenseKey))
            {
                this.LicenseStatus = LicenseStatusType.Unregistered;
            }

            // Runs even without a key, and a failure here overwrites Unregistered: with no key and
            // no network connection the status ends as ConnectInternetFailed.
            try
            {
                braManage.Initialize(this.FileVersion);
            }
            catch (Client.License.BcapNetworkException e)
            {
                // Network errors are split by error code into proxy, HTTPS and general connection
                // failures.
                if (e.ErrorCode == "EBCAP_NETWORK_PROXY_FAILED")
                {
                    this.LicenseStatus = LicenseStatusType.ConnectProxyFailed;
                }
                else if (e.ErrorCode == "EBCAP_NETWORK_HTTPS_FAILED")
                {
                    this.LicenseStatus = LicenseStatusType.HTTPSFailed;
                }
                else
                {
                    this.LicenseStatus = LicenseStatusType.ConnectInternetFailed;
                }
            }
            catch (Client.License.BcapServiceException e)
            {
                // Only the maintenance code gets its own status; other service errors and any
                // non-license exception count as a connection failure.
                if (e.ErrorCode == "EBCAP_ON_MAINTENANCE")
                {
                    this.LicenseStatus = LicenseStatusType.UnderMaintenance;
                }
                else
                {
                    this.LicenseStatus = LicenseStatusType.ConnectInternetFailed;
                }
            }
            catch (Exception)
            {
                this.LicenseStatus = LicenseStatusType.ConnectInternetFailed;
            }
        }

        /// <summary>
        /// ダウンロードサーバのURLを取得する
        /// </summary>
        public string GetDownloadServerUrl()
        {
            // An empty URL returned by the server is not treated as cached, so it is requested
            // again on the next call.
            if (!String.IsNullOrEmpty(this.downloadServerUrl))
            {
                //取得済みならそれを返す
                return this.downloadServerUrl;
            }

            this.downloadServerUrl = braManage.GetDownloadServerUrl();
            return this.downloadServerUrl;

        }

        /// <summary>
        /// 1.アクティベート可能確認処理
        /// </summary>
        public void ActivatableLicenseCheck(string licenseKey, out bool existContactInfo)
        {
            // Initializes on demand; exceptions from either call reach the caller, since nothing
            // here catches them.
            if (!braManage.Initialized)
            {
                braManage.Initialize(this.FileVersion);
            }
            // The client's return value becomes the out flag telling whether contact information
            // exists.
            existContactInfo = braManage.ActivatableLicenseCheck(licenseKey);
        }

        /// <summary>
        /// ライセンスキー形式のチェック
        /// </summary>
        public bool CheckLicenseKeyFormat(string licenseKey)
        {
            // Delegates to the client's integrity check; unlike the server calls, no Initialized
            // check precedes it.
            return braManage.CheckLicenseKeyIntegrity(licenseKey);
        }

        /// <summary>
        /// 2.アクティベート処理
        /// </summary>
        /// <param name="licenseKey">ライセンスキー文字列</param>
        /// <param name="info">アクティベート指定情報</param>
        public void ActivateLicense(string licenseKey, UserProfileInfo info)
        {
            // With no profile, activation sends null; the key itself is not stored here, which is
            // left to WriteLicenseKeyToRegistry.
            if (info == null)
            {
                braManage.ActivateLicense(licenseKey, AppRegistry.GetLatestBRAVersion(), null);
            }
            else
            {
                braManage.ActivateLicense(licenseKey, AppRegistry.GetLatestBRAVersion(), info.ConvertTo());
                // The cached ContactSetting is replaced only if contact data was already loaded,
                // so screens show the new values without reloading.
                if (this.ContactInfo != null)
                {
                    ContactInfo.ContactSetting = info;
                }
            }
        }

        /// <summary>
        /// ライセンスキーレジストリへの登録
        /// </summary>
        public void WriteLicenseKeyToRegistry(string licenseKey)
        {
            // Writes the registry first, then updates the cached key; an empty string is how other
            // methods drop the license and also sets Unregistered, while a non-empty key leaves
            // the status as it was.
            AppRegistry.SetBRALicenseKey(licenseKey);
            this.LicenseKey = licenseKey;
            if (String.IsNullOrEmpty(licenseKey))
            {
                this.LicenseStatus = LicenseStatusType.Unregistered;
            }
        }

        /// <summary>
        /// 3.ライセンス情報取得処理
        /// </summary>
        /// <param name="licenseKey">ライセンスキー文字列</param>
        /// <returns></returns>
        public Client.License.BcapLicenseInfo GetLicenseInfo(string licenseKey)
        {
            if (!braManage.Initialized)
            {
                braManage.Initialize(this.FileVersion);
            }
            // Passes an empty version string, whereas LoadLicenseInfoAll passes the latest
            // installed version from the registry.
            return braManage.GetLicenseInfo(licenseKey, string.Empty);
        }

        /// <summary>
        /// ライセンス情報関連の一括取得
        /// </summary>
        public void LoadLicenseInfoAll()
        {
            // ライセンスキーが存在する場合のみ取得処理を行う
            if (!String.IsNullOrEmpty(this.LicenseKey))
            {
                // Without a key this block is skipped and LicenseStatus keeps whatever Initialize
                // left.
                try
                {
                    // ライセンス情報取得API呼び出し
                    if (!braManage.Initialized)
                    {
                        braManage.Initialize(this.FileVersion);
                    }
                    this.LicenseInfo = braManage.GetLicenseInfo(this.LicenseKey, AppRegistry.GetLatestBRAVersion());
                    // Expiry is tested before AvailableProperty, so an expired key stays stored
                    // and is reported as LicenseExpired.
                    if (this.LicenseInfo.LicenseExpirationDateStatus == Client.License.BcapLicenseExpirationDateStatus.Over)
                    {
                        this.LicenseStatus = LicenseStatusType.LicenseExpired;
                    }
                    else
                    {
                        if (this.LicenseInfo.AvailableProperty)
                        {
                            this.LicenseStatus = LicenseStatusType.ValidLicense;
                        }
                        else
                        {
                            // A key that is not expired but not available is dropped: clearing it
                            // sets Unregistered, and the contract message history is cleared as
                            // well.
                            WriteLicenseKeyToRegistry(string.Empty);
                            this.ClearContractStatusDisplayHistory();
                        }
                    }
                }
                catch (Client.License.BcapException e)
                {
                    // License client errors go through the shared mapping, which may itself clear
                    // the key; any other exception counts as a connection failure.
                    this.LicenseStatus = ConvertLicenseStatusFromException(e);
                }
                catch (Exception)
                {
                    this.LicenseStatus = LicenseStatusType.ConnectInternetFailed;
                }
            }

            // 連絡方法情報取得
            this.ContactInfo = GetContactInfo();
            // ContactInfo is non-null whenever the status is still ValidLicense, because
            // GetContactInfo returns null only after changing the status, so the second test never
            // sees null; a valid license whose contact type is None is dropped the same way as an
            // unavailable one.
            if (this.LicenseStatus == LicenseStatusType.ValidLicense && this.ContactInfo.ContactSetting.Contact == ContactType.None)
            {
                WriteLicenseKeyToRegistry(string.Empty);
                this.ClearContractStatusDisplayHistory();
            }

            // プログラム情報一覧取得
            this.ProgramInfoList = GetProgramInfoList();
            // Both lists are built after the contact step, so a status change there makes them
            // fall back to registry data.
            this.ExecProgramInfoList = GetExecProgramInfoList();

            // バージョン2012～2020のプログラム名称カスタマイズ情報の適用
            ApplyPreviousYearsProgramCustomizeName(this.ProgramInfoList);
            // Older years' names are applied to every entry except the first of each list.
            ApplyPreviousYearsProgramCustomizeName(this.ExecProgramInfoList);

            // 最新年のプログラム名称カスタマイズ情報の適用
            ApplyLatestYearProgramCustomizeName(this.ExecProgramInfoList);

            // トピックスページURI取得
            this.TopicsPageInfo = GetTopicsPageInfo();
        }

        /// <summary>
        /// 例外情報からライセンスチェック結果を生成
        /// </summary>
        /// <param name="e">発生した例外</param>
        /// <returns></returns>
        private LicenseStatusType ConvertLicenseStatusFromException(Client.License.BcapException e)
        {
            // サーバメンテナンス中 （ライセンスチェックより前に判定する）
            if (e is Client.License.BcapServiceException && e.ErrorCode == "EBCAP_ON_MAINTENANCE")
            {
                // Each service or network error code maps to one status through a chain of
                // type-and-code tests, and anything unmatched becomes a connection failure.
                return LicenseStatusType.UnderMaintenance;
            }

            // ライセンスキー異常
            if (e is Client.License.BcapServiceException && e.ErrorCode == "EBCAP_LICENSEKEY_NOT_FOUND")
            {
                return LicenseStatusType.InvalidLicense;
            }

            // PC異常
            if (e is Client.License.BcapServiceException && e.ErrorCode == "EBCAP_INVALID_COMPUTER")
            {
                // An invalid-computer error has side effects: the stored key and contract message
                // history are cleared before Unregistered is returned, so any caller of this
                // mapping can drop the license.
                WriteLicenseKeyToRegistry(string.Empty);

                ClearContractStatusDisplayHistory();
                return LicenseStatusType.Unregistered;
            }

            // 有効期限切れ
            if (e is Client.License.BcapServiceException && e.ErrorCode == "EBCAP_EXPIRATIONDATE_OVER")
            {
                return LicenseStatusType.LicenseExpired;
            }

            // HTTPS
            if (e is Client.License.BcapNetworkException && e.ErrorCode == "EBCAP_NETWORK_HTTPS_FAILED")
            {
                return LicenseStatusType.HTTPSFailed;
            }

            // プロキシ
            if (e is Client.License.BcapNetworkException && e.ErrorCode == "EBCAP_NETWORK_PROXY_FAILED")
            {
                return LicenseStatusType.ConnectProxyFailed;
            }

            // Unmatched network or service errors and any other BcapException end in the same
            // ConnectInternetFailed result.
            if (e is Client.License.BcapNetworkException || e is Client.License.BcapServiceException)
            {
                return LicenseStatusType.ConnectInternetFailed;
            }

            // onlineServiceで発生するその他の例外
            return LicenseStatusType.ConnectInternetFailed;
        }

        /// <summary>
        /// 連絡方法設定情報を取得
        /// </summary>
        private UserProfileInfoWithError GetContactInfo()
        {
            // Stays null unless the status is ValidLicense and the profile call succeeds; on a
            // license client error the status changes instead and null is returned.
            UserProfileInfoWithError ContactInfo = null;
            if (this.LicenseStatus == LicenseStatusType.ValidLicense)
            {
                try
                {
                    Client.License.BcapUserProfile userProfile = braManage.GetUserProfile(this.LicenseKey);
                    ContactInfo = new UserProfileInfoWithError(userProfile);
                    return ContactInfo;
                }
                catch (Client.License.BcapException e)
                {
                    this.LicenseStatus = ConvertLicenseStatusFromException(e);
                }
            }
            return ContactInfo;
        }

        /// <summary>
        /// プログラム情報一覧(起動タブ用)を取得
        /// </summary>
        private List<ProgramInfo> GetProgramInfoList()
        {
            List<ProgramInfo> programInfoList = new List<ProgramInfo>();

            // With a valid license the list comes from the server's module list; after a license
            // client error the status changes and the registry list is used instead.
            if (this.LicenseStatus == LicenseStatusType.ValidLicense)
            {
                // ライセンス認証が有効な場合
                try
                {
                    Client.License.BcapModuleInfoList releasedInfoList = braManage.GetModuleInfoList(this.LicenseKey);

                    // Year is the number before the first dot of the master module version, so
                    // "2021.1.0" gives 2021; each entry carries CenterInfo and no InstalledInfo.
                    programInfoList = releasedInfoList.ConvertAll((item) => new ProgramInfo()
                    {
                        Year = int.Parse(item.MasterModuleVersion.Split('.')[0]),
                        ProductName = item.MasterProgramName,
                        CenterInfo = new ReleasedInstallerInfo(item),
                    });
                    return programInfoList;
                }
                catch (Client.License.BcapException e)
                {
                    this.LicenseStatus = ConvertLicenseStatusFromException(e);
                }
            }

            //レジストリからプログラム情報取得
            List<InstalledProgramInfo> installedInfoList = AppRegistry.GetBRAProgramInfoList();
            // Registry entries carry InstalledInfo and no CenterInfo; this path is also taken
            // after a server error.
            programInfoList = installedInfoList.ConvertAll((item) => new ProgramInfo()
            {
                Year = item.Year,
                ProductName = item.ProductName,
                InstalledInfo = item,
            });

            return programInfoList;

        }

        /// <summary>
        /// プログラム情報一覧(実行タブ用)を取得
        /// </summary>
        /// <remarks>
        /// ・起動タブ用とは違い、センターの最新年が含まれない場合がある。
        /// </remarks>
        private List<ProgramInfo> GetExecProgramInfoList()
        {
            // Starts empty; with a valid license it becomes the merge of server and registry
            // entries, otherwise it is replaced by the registry list alone.
            List<ProgramInfo> programInfoList = new List<ProgramInfo>();
            List<ProgramInfo> releasedInfoList = new List<ProgramInfo>();

            if (this.LicenseStatus == LicenseStatusType.ValidLicense)
            {
                // ライセンス認証が有効な場合
                try
                {
                    // レジストリからのインストール情報
                    List<InstalledProgramInfo> installedInfoList = AppRegistry.GetBRAProgramInfoList();
                    // Registry data is read before the server call so that both sources can be
                    // merged.
                    var installedData = installedInfoList.ConvertAll((item) =>
                    new ProgramInfo()
                    {
                        Year = item.Year,
                        ProductName = item.ProductName,
                        InstalledInfo = item,
                    });

                    // センターリリース情報
                    Client.License.BcapModuleInfoList releasedInfoListTmp = braManage.GetModuleInfoList(this.LicenseKey);
                    releasedInfoList = releasedInfoListTmp.ConvertAll((item) => new ProgramInfo()
                    {
                        Year = int.Parse(item.MasterModuleVersion.Split('.')[0]),
                        ProductName = item.MasterProgramName,
                        CenterInfo = new ReleasedInstallerInfo(item),
                    });

                    // 結合（重複しない最新のもの）
                    programInfoList = releasedInfoList.Union(installedData).ToList();


                    //年(Year)の重複確認
                    var map = programInfoList.GroupBy(s => s.Year).ToDictionary(g => g.Key, g => g.Count());

                    // ProgramInfo defines no equality override, so Union keeps every object from
                    // both lists, server entries first, and same-year entries are thinned here.
                    // Example: server 2021 plus registry 2021 and 2020 give counts 2 and 1, and
                    // the 2021 registry entry, the one with no CenterInfo, is removed.
                    foreach (var key in map.Keys)
                    {
                        // One entry is removed per duplicated year: the first one without
                        // CenterInfo.
                        var count = map[key];

                        // 同一年が複数ある場合、重複したprogramInfoListを排除する。
                        if (count > 1)
                        {
                            // ProgramInfoだけだと重複検出できないので、ProgramInfoをnewして重複チェック用クラスを生成
                            // Indexつきでないと、後続でIndexを取得できない。
                            var tmp = programInfoList.Select((n, ix) => new { Value = n, Index = ix }).Where(x => x.Value.Year == key);
                            // The query runs here against the current list, so its Index already
                            // reflects removals made for earlier years.
                            var def = tmp.FirstOrDefault(x => x.Value.CenterInfo == null);
                            programInfoList.RemoveAt(def.Index);

                           
                        }
                    }

                    // Sorts newest year first; the name customization treats index 0 as the latest
                    // year.
                    programInfoList.Sort((a, b) => b.Year - a.Year);

                }
                catch (Client.License.BcapException e)
                {
                    this.LicenseStatus = ConvertLicenseStatusFromException(e);
                }
            }

            // Tested again instead of using else, so a status changed by the catch above also
            // leads to the registry fallback.
            if (this.LicenseStatus != LicenseStatusType.ValidLicense)
            {
                List<InstalledProgramInfo> installedInfoList = AppRegistry.GetBRAProgramInfoList();
                programInfoList = installedInfoList.ConvertAll((item) => new ProgramInfo()
                {
                    Year = item.Year,
                    ProductName = item.ProductName,
                    InstalledInfo = item,
                });
            }

            return programInfoList;
        }

        /// <summary>
        /// バージョン2012～2020のプログラム名称カスタマイズ情報を適用します。
        /// </summary>
        /// <param name="list">プログラム情報リスト</param>
        private void ApplyPreviousYearsProgramCustomizeName(List<ProgramInfo> list)
        {
            //カスタマイズ情報を取得
            Dictionary<string, string> previousYearsCustomizeDic = new CustomizeConfig(ProgramFolder).PreviousYearsProgramNameDic;
            // An empty settings dictionary means there is nothing to rename.
            if (previousYearsCustomizeDic.Count == 0)
                return;

            //0番目は最新年のため除く
            for (int i = 1; i < list.Count; i++)
            {
                // Lookups use the exact product name; a center entry's master and patch display
                // names are renamed, each by its own name, only when the product name itself
                // matched.
                string name = list[i].ProductName;
                if (previousYearsCustomizeDic.ContainsKey(name))
                {
                    list[i].ProductName = previousYearsCustomizeDic[name];
                    if (list[i].CenterInfo != null)
                    {
                        ReleasedInstallerInfo releasedInfo = list[i].CenterInfo;
                        name = releasedInfo.MasterProgramName;
                        if (previousYearsCustomizeDic.ContainsKey(name))
                        {
                            releasedInfo.MasterProgramDisplayName = previousYearsCustomizeDic[name];
                        }
                        // The patch display name is looked up only when a patch name exists.
                        if (!String.IsNullOrEmpty(releasedInfo.PatchProgramName))
                        {
                            name = releasedInfo.PatchProgramName;
                            if (previousYearsCustomizeDic.ContainsKey(name))
                            {
                                releasedInfo.PatchProgramDisplayName = previousYearsCustomizeDic[name];
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// 最新年のプログラム名称カスタマイズ情報を適用します。
        /// </summary>
        /// <param name="list">プログラム情報リスト</param>
        private void ApplyLatestYearProgramCustomizeName(List<ProgramInfo> list)
        {
            //カスタマイズ情報を取得
            Dictionary<string, string> latestYearCustomizeDic = new CustomizeLatestYearConfig(ProgramFolder).LatestYearProgramNameDic;
            if (latestYearCustomizeDic.Count == 0)
                return;

            //最新年のみ行い、他の年は行わない点に注意
            if (list.Count == 0)
                return;

            // Only the first entry, the newest year after the exec list's sort, is renamed, using
            // the same master and patch rules as the older years.
            string name = list[0].ProductName;
            if (latestYearCustomizeDic.ContainsKey(name))
            {
                list[0].ProductName = latestYearCustomizeDic[name];
                if (list[0].CenterInfo != null)
                {
                    ReleasedInstallerInfo releasedInfo = list[0].CenterInfo;
                    name = releasedInfo.MasterProgramName;
                    if (latestYearCustomizeDic.ContainsKey(name))
                    {
                        releasedInfo.MasterProgramDisplayName = latestYearCustomizeDic[name];
                    }
                    if (!String.IsNullOrEmpty(releasedInfo.PatchProgramName))
                    {
                        name = releasedInfo.PatchProgramName;
                        if (latestYearCustomizeDic.ContainsKey(name))
                        {
                            releasedInfo.PatchProgramDisplayName = latestYearCustomizeDic[name];
                        }
                    }
                }
            }
        }

        /// <summary>
        /// トピックスページのURIを取得
        /// </summary>
        private TopicsPage GetTopicsPageInfo()
        {
            if (this.LicenseStatus == LicenseStatusType.ValidLicense)
            {
                // A valid status means LicenseInfo was set by LoadLicenseInfoAll; unless the
                // expiration status is ExpirationDate, the URL, POST data and extra headers come
                // from the license client, otherwise the bundled expired-license page in
                // ProgramFolder is used.
                if (this.LicenseInfo.LicenseExpirationDateStatus != Bra.Client.License.BcapLicenseExpirationDateStatus.ExpirationDate)
                {
                    byte[] postData;
                    string additionalHeaders;
                    string pageUrl = braManage.GetInformationPageInfo(LicenseKey, out postData, out additionalHeaders);
                    return new TopicsPage(pageUrl, postData, additionalHeaders);
                }
                else
                {
                    return new TopicsPage(Path.Combine(ProgramFolder, "InformationErr_LicenseExpired.html"));
                }
            }
            else
            {
                // ライセンス認証有効でない場合は、エラー用トピックスページのURIを返す
                string htmlFileName = "InformationErr.html";
                // Each failure status selects a bundled HTML file beside the program; any status
                // not listed keeps the generic InformationErr.html.
                switch (this.LicenseStatus)
                {
                    case LicenseStatusType.LicenseExpired:
                        htmlFileName = "InformationErr_LicenseExpired.html";
                        break;
                    case LicenseStatusType.InvalidLicense:
                        htmlFileName = "InformationErr_LicenseInvalid.html";
                        break;
                    case LicenseStatusType.UnderMaintenance:
                        htmlFileName = "InformationErr_Maintenance.html";
                        break;
                    case LicenseStatusType.HTTPSFailed:
                        htmlFileName = "InformationErr_SSL.html";
                        break;
                    case LicenseStatusType.ConnectProxyFailed:
                        htmlFileName = "InformationErr_Proxy.html";
                        break;
                    case LicenseStatusType.ConnectInternetFailed:
                        htmlFileName = "InformationErr_ServerConnect.html";
                        break;
                    case LicenseStatusType.Unregistered:
                        htmlFileName = "InformationErr_LicenseUnregist.html";
                        break;
                }
                return new TopicsPage(Path.Combine(ProgramFolder, htmlFileName));
            }

        }

        //
        //  以下、連絡方法設定画面用メソッド
        //

        /// <summary>
        /// 連絡方法設定
        /// </summary>
        public void SetContactInfo(UserProfileInfo info)
        {
            // The server is updated first, so if that call throws, the cached ContactSetting is
            // left unchanged; ContactInfo must already have been loaded.
            braManage.SetUserProfile(this.LicenseKey, info.ConvertTo());
            this.ContactInfo.ContactSetting = info;
        }

        //
        //  以下、ネットワーク設定画面用メソッド
        //
        /// <summary>
        /// ネットワーク設定初期化処理
        /// </summary>
        public NetworkConfig GetNetworkSetting()
        {
            NetworkConfig ret = new NetworkConfig();
            // Fields are copied one to one from the client's current proxy settings.
            Client.License.BcapProxyInfo proxyInfo = braManage.GetProxyInfo();

            ret.EnableProxy = proxyInfo.IsUseProxy;
            ret.ServerName = proxyInfo.ServerName;
            ret.PortNo = proxyInfo.ServerPort;
            ret.UserID = proxyInfo.UserID;
            ret.Password = proxyInfo.Password;
            ret.ProxyServerAddress = string.Empty;
            // The combined address is filled in only when a proxy is enabled and GetProxyAddress
            // reports success; otherwise it stays empty.
            if (proxyInfo.IsUseProxy)
            {
                string proxyAddr = string.Empty;
                if (proxyInfo.GetProxyAddress(ref proxyAddr))
                {
                    ret.ProxyServerAddress = proxyAddr;
                }
            }

            ret.TransferSize = proxyInfo.ForwardingDataSize;

            return ret;
        }

        /// <summary>
        /// ネットワーク設定保存処理
        /// </summary>
        /// <param name="setting">設定情報クラス</param>
        public void SetNetworkSetting(Bra.Client.App.StartMenu.Config.NetworkConfig setting)
        {
            // A new object built only from the given settings is passed to the client.
            var proxyInfo = new Client.License.BcapProxyInfo();

            proxyInfo.IsUseProxy = setting.EnableProxy;
            proxyInfo.ServerName = setting.ServerName;
            proxyInfo.ServerPort = setting.PortNo;
            proxyInfo.UserID = setting.UserID;
            proxyInfo.Password = setting.Password;
            proxyInfo.ForwardingDataSize = setting.TransferSize;

            // ProxyServerAddress is derived from ServerName and PortNo, so it is not sent.
            braManage.SetProxyInfo(proxyInfo);
        }

        /// <summary>
        /// インストールされているプログラム情報取得処理
        /// </summary>
        /// <param name="year"></param>
        public InstalledProgramInfo GetInstalledProgramInfo(int year)
        {
            // レジストリからインストールされているプログラム情報を取得
            return AppRegistry.GetBRAProgramInfo(year);
        }

        /// <summary>
        /// 契約ステータス表示情報をクリアします。
        /// </summary>
        public void ClearContractStatusDisplayHistory()
        {
            OperationConfig operationConfig = new OperationConfig(ProgramFolder);
            operationConfig.ClearContractMessage();
            // Each call builds the operation settings for ProgramFolder, clears the contract
            // message and saves right away.
            operationConfig.Save();
        }
        #endregion
    }
}
