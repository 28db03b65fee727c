/*
 * Shared constants and small data types for the start menu: relative download paths, display names
 * and command-line arguments, plus the records that AppDataModel fills. Each ProgramInfo holds one
 * year's program, and AppDataModel's builders set either InstalledInfo from the registry or
 * CenterInfo from the server module list. ReleasedInstallerInfo copies a server module record and
 * keeps editable display names. UserProfileInfo holds contact settings and converts them to the
 * license client's profile, and UserProfileInfoWithError wraps a profile read from the server
 * together with its failed address data.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Bra.Client.App.StartMenu
{
    /// <summary>
    /// ダウンロードサーバの相対パス定義クラス
    /// </summary>
    internal class DownloadServer
    {
        /// <summary>
        /// Names and paths relative to the download server; the backslash paths are verbatim
        /// strings.
        /// </summary>
        public const string DownloadName = "BRA";
        public const string ClientSystemKeyName = "bra";
        public const string StartMenuFolderName = "StartMenu";
        public const string StartMenuVersionFileName = "Version.xml";
        public const string StartMenuInstallerFileName = @"BRAInstaller\BRAStartMenuSetup.exe";
        public const string CrystalReportsFileName = @"BRAInstaller\CrystalReportsSetup.exe";
        /// <summary>
        /// Holds the same relative path as CrystalReportsFileName.
        /// </summary>
        public const string CrystalReportsBefore2014FileName = @"BRAInstaller\CrystalReportsSetup.exe";
        public const string PastYearBatchUpdateInstallerFileName = @"BRAInstaller\BRA2012-2021PFSetup.exe";
    }

    /// <summary>
    /// プログラム表示名
    /// </summary>
    internal class ProgramDisplayName
    {
        /// <summary>
        /// Fixed names shown for entries that are not yearly programs.
        /// </summary>
        public const string StartMenu = "BRAスタートメニュー";
        public const string CrystalReports = "Crystal Reports";
        public const string CrystalReportsBefore2014 = "Crystal Reports(BRA2014以前用)";
        public const string PastYearBatchUpdateInstaller = "BRA2012～2021一括更新用";
    }

    /// <summary>
    /// BraInstallerコマンドライン引数
    /// </summary>
    internal class BraInstaller
    {
        /// <summary>
        /// Passed as a single argument string; the doubled quotes in the verbatim literal put
        /// INSTMODE=AUTO in quotes after /v.
        /// </summary>
        public const string Parameter = @"/s /v""INSTMODE=AUTO"" /clone_wait";
    }

    /// <summary>
    /// サポートツール情報
    /// </summary>
    internal class SupportTool
    {
        /// <summary>サポートツールのファイル名</summary>
        public const string FileName = "nrs.exe";
    }

    /// <summary>
    /// BRALaunch情報
    /// </summary>
    internal class BraLaunch
    {
        /// <summary>BRALaunchのファイル名</summary>
        public const string FileName = "BRALaunch.exe";
        /// <summary>BRALaunchのコマンドライン引数</summary>
        public const string Parameter = @"/Launch";
    }

    /// <summary>
    /// Data for the topics pane: a URL plus an optional POST body and extra headers.
    /// </summary>
    internal class TopicsPage
    {
        public string Url { get; private set; }
        public byte[] PostData { get; private set; }
        public string AdditionalHeaders { get; private set; }
        /// <summary>
        /// Used for server pages whose body and headers come from the license client.
        /// </summary>
        public TopicsPage(string url, byte[] postData, string additionalHeaders)
        {
            Url = url;
            PostData = postData;
            AdditionalHeaders = additionalHeaders;
        }
        /// <summary>
        /// Used for bundled local HTML pages, where no body or headers are sent.
        /// </summary>
        public TopicsPage(string url)
        {
            Url = url;
            PostData = null;
            AdditionalHeaders = null;
        }
    }

    /// <summary>
    /// プログラム情報クラス
    /// </summary>
    internal class ProgramInfo
    {
        /// <summary>
        /// 西暦
        /// </summary>
        public int Year { get; set; }

        /// <summary>
        /// 製品名
        /// </summary>
        public string ProductName { get; set; }

        /// <summary>
        /// インストール済みプログラム情報
        /// </summary>
        public InstalledProgramInfo InstalledInfo { get; set; }

        /// <summary>
        /// センターインストーラ情報
        /// </summary>
        public ReleasedInstallerInfo CenterInfo { get; set; }
    }

    /// <summary>
    /// インストール済みプログラム情報クラス
    /// </summary>
    internal class InstalledProgramInfo
    {
        /// <summary>
        /// 西暦
        /// </summary>
        public int Year { get; set; }
        /// <summary>
        /// バージョン
        /// </summary>
        public string Version { get; set; }
        /// <summary>
        /// 製品名
        /// </summary>
        public string ProductName { get; set; }
        /// <summary>
        /// インストールパス
        /// </summary>
        public string ProgramPath { get; set; }
    }

    /// <summary>
    /// センターインストーラ情報クラス
    /// </summary>
    internal class ReleasedInstallerInfo
    {
        #region プロパティ
        /// <summary>
        /// Masterモジュールのバージョン
        /// </summary>
        public string MasterModuleVersion { get; private set; }
        /// <summary>
        /// Masterモジュールに記載されたプログラム名
        /// </summary>
        public string MasterProgramName { get; private set; }
        /// <summary>
        /// Masterモジュールに記載されたプログラム説明
        /// </summary>
        public string MasterProgramRemarks { get; private set; }
        /// <summary>
        /// Masterモジュールのファイル名
        /// </summary>
        public string MasterModuleFileName { get; private set; }
        /// <summary>
        /// Masterプログラムの表示名
        /// </summary>
        public string MasterProgramDisplayName { get; set; }

        /// <summary>
        /// Patchモジュールのバージョン
        /// </summary>
        public string PatchModuleVersion { get; private set; }
        /// <summary>
        /// Patchモジュールに記載されたプログラム名
        /// </summary>
        public string PatchProgramName { get; private set; }
        /// <summary>
        /// Patchモジュールに記載されたプログラム説明
        /// </summary>
        public string PatchProgramRemarks { get; private set; }
        /// <summary>
        /// Patchモジュールのファイル名
        /// </summary>
        public string PatchModuleFileName { get; private set; }
        /// <summary>
        /// Patchプログラムの表示名
        /// </summary>
        public string PatchProgramDisplayName { get; set; }
        #endregion

        /// <summary>
        ///  コンストラクタ
        /// </summary>
        public ReleasedInstallerInfo(Client.License.BcapModuleInfo moduleInfo)
        {
            // Copies every field from the module record; the display names start equal to the
            // program names and only differ once name customization replaces them.
            this.MasterModuleFileName = moduleInfo.MasterModuleFileName;
            this.MasterModuleVersion = moduleInfo.MasterModuleVersion;
            this.MasterProgramName = moduleInfo.MasterProgramName;
            this.MasterProgramRemarks = moduleInfo.MasterProgramRemarks;
            this.MasterProgramDisplayName = moduleInfo.MasterProgramName;
            this.PatchModuleFileName = moduleInfo.PatchModuleFileName;
            this.PatchModuleVersion = moduleInfo.PatchModuleVersion;
            this.PatchProgramName = moduleInfo.PatchProgramName;
            this.PatchProgramRemarks = moduleInfo.PatchProgramRemarks;
            this.PatchProgramDisplayName = moduleInfo.PatchProgramName;
        }
    }

    /// <summary>
    /// Contact settings as edited on screen; the constructor sets type None and empty strings
    /// rather than nulls.
    /// </summary>
    internal class UserProfileInfo
    {
        public ContactType Contact { get; set; }
        public string Email1 { get; set; }
        public string Email2 { get; set; }
        public string Email3 { get; set; }
        public string FaxNo { get; set; }

        public UserProfileInfo()
        {
            this.Contact = ContactType.None;
            this.Email1 = string.Empty;
            this.Email2 = string.Empty;
            this.Email3 = string.Empty;
            this.FaxNo = string.Empty;
        }

        /// <summary>
        /// Email and Fax map to the same-named client values and Unnecessary becomes Disable; None
        /// and any other value stay None, and the strings are copied unchanged.
        /// </summary>
        public Client.License.BcapUserProfile ConvertTo()
        {
            Client.License.BcapContactInformationType info = Client.License.BcapContactInformationType.None;
            switch (this.Contact)
            {
                case ContactType.Email:
                    info = Client.License.BcapContactInformationType.Email;
                    break;
                case ContactType.Fax:
                    info = Client.License.BcapContactInformationType.Fax;
                    break;
                case ContactType.Unnecessary:
                    info = Client.License.BcapContactInformationType.Disable;
                    break;
            }
            return new Client.License.BcapUserProfile()
            {
                ContactInformation = info,
                Email1 = this.Email1,
                Email2 = this.Email2,
                Email3 = this.Email3,
                FaxNo = this.FaxNo,
            };
        }
    }

    /// <summary>
    /// 連絡方法設定結果クラス
    /// </summary>
    internal class UserProfileInfoWithError
    {
        public Dictionary<string, object> FailedEmails { get; private set; }
        public string FailedFaxNo { get; private set; }
        public UserProfileInfo ContactSetting { get; set; }

        /// <summary>
        /// Builds editable settings from a server profile; null strings become empty, while
        /// FailedEmails is passed through without that step.
        /// </summary>
        public UserProfileInfoWithError(Client.License.BcapUserProfile userProfile)
        {
            this.FailedEmails = userProfile.FailedEmails;
            this.FailedFaxNo = userProfile.FailedFaxNo ?? string.Empty;
            this.ContactSetting = new UserProfileInfo();
            // Converted by the enum's numeric value, unlike ConvertTo, which maps case by case
            // through a switch.
            this.ContactSetting.Contact = (ContactType)userProfile.ContactInformation;
            this.ContactSetting.Email1 = userProfile.Email1 ?? string.Empty;
            this.ContactSetting.Email2 = userProfile.Email2 ?? string.Empty;
            this.ContactSetting.Email3 = userProfile.Email3 ?? string.Empty;
            this.ContactSetting.FaxNo = userProfile.FaxNo ?? string.Empty;
        }
    }
}
