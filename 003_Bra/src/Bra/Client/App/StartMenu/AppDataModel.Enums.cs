/*
 * Defines two internal enums: a contact-method kind with fixed values 0 to 3, and a license-status
 * kind numbered implicitly from 0, which ends with Unregistered as 7.
 */
using Bra.Client.App.StartMenu.Config;
using Bra.Client.App.StartMenu.Utilities;

namespace Bra.Client.App.StartMenu
{
    //コンタクト情報区分(定数)
    enum ContactType {
        None = 0,
        Email = 1,
        Fax = 2,
        Unnecessary = 3
    }

    /// <summary>
    /// ライセンスの状態を識別する区分
    /// </summary>
    enum LicenseStatusType
    {
        ValidLicense = 0,
        LicenseExpired,
        InvalidLicense,
        UnderMaintenance,
        HTTPSFailed,
        ConnectProxyFailed,
        ConnectInternetFailed,
        Unregistered
    }
}
