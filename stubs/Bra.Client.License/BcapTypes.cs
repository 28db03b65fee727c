// Stand-in for the data and exception types of the Bra.Client.License licence web-service client
// (the maker's library, not to be had). Only the members that BRALaunch and BRAStartMenu use.
using System;
using System.Collections.Generic;

namespace Bra.Client.License
{
    /// <summary>ライセンス認証機構の例外。ErrorCode で分岐される。</summary>
    public class BcapException : Exception
    {
        public string ErrorCode { get; private set; }

        public BcapException(string errorCode, string message) : base(message)
        {
            this.ErrorCode = errorCode;
        }
    }

    /// <summary>通信エラー（ネットワーク系のエラー）</summary>
    public class BcapNetworkException : BcapException
    {
        public BcapNetworkException(string errorCode, string message) : base(errorCode, message) { }
    }

    /// <summary>サービスが返したエラー（キーなし、メンテナンス中など）</summary>
    public class BcapServiceException : BcapException
    {
        public BcapServiceException(string errorCode, string message) : base(errorCode, message) { }
    }

    /// <summary>API呼び出しの結果エラー（ライセンス認証オブジェクトが正常に取得できない）</summary>
    public class BcapBusinessException : BcapException
    {
        public BcapBusinessException(string errorCode, string message) : base(errorCode, message) { }
    }

    public enum BcapLicenseExpirationDateStatus
    {
        Over,
        ExpirationDate,
    }

    /// <summary>ライセンス情報（サービスが返すもの。この代替は返さない）</summary>
    public class BcapLicenseInfo
    {
        public BcapLicenseExpirationDateStatus LicenseExpirationDateStatus { get; internal set; }
        public bool AvailableProperty { get; internal set; }
        public string UserGroupingCode { get; internal set; }
    }

    /// <summary>リリース済みモジュール情報</summary>
    public class BcapModuleInfo
    {
        public string MasterModuleVersion { get; set; }
        public string MasterProgramName { get; set; }
        public string MasterProgramRemarks { get; set; }
        public string MasterModuleFileName { get; set; }
        public string PatchModuleVersion { get; set; }
        public string PatchProgramName { get; set; }
        public string PatchProgramRemarks { get; set; }
        public string PatchModuleFileName { get; set; }
    }

    public class BcapModuleInfoList : List<BcapModuleInfo>
    {
    }

    public enum BcapContactInformationType
    {
        None,
        Email,
        Fax,
        Disable,
    }

    /// <summary>連絡方法（ユーザープロファイル）</summary>
    public class BcapUserProfile
    {
        public BcapContactInformationType ContactInformation { get; set; }
        public string Email1 { get; set; }
        public string Email2 { get; set; }
        public string Email3 { get; set; }
        public string FaxNo { get; set; }
        public Dictionary<string, object> FailedEmails { get; set; }
        public string FailedFaxNo { get; set; }
    }

    /// <summary>プロキシ設定（この端末に保存される）</summary>
    public class BcapProxyInfo
    {
        public bool IsUseProxy { get; set; }
        public string ServerName { get; set; }
        public string ServerPort { get; set; }
        public string UserID { get; set; }
        public string Password { get; set; }
        /// <summary>転送サイズ（KB）</summary>
        public int ForwardingDataSize { get; set; }

        public BcapProxyInfo()
        {
            this.ServerName = string.Empty;
            this.ServerPort = string.Empty;
            this.UserID = string.Empty;
            this.Password = string.Empty;
            this.ForwardingDataSize = 512;
        }

        /// <summary>
        /// プロキシを使う設定でサーバ名があれば「サーバ名[:ポート]」を返す
        /// </summary>
        public bool GetProxyAddress(ref string address)
        {
            if (!this.IsUseProxy || string.IsNullOrEmpty(this.ServerName))
            {
                return false;
            }
            address = string.IsNullOrEmpty(this.ServerPort) ? this.ServerName : this.ServerName + ":" + this.ServerPort;
            return true;
        }
    }
}
