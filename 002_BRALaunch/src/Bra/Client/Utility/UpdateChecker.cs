/*
 * Decides whether an update is available: it reads the license key from the registry, asks the
 * license service for module information using this assembly's product version, and takes the
 * first module in the returned list. The leading part of that module's master version is used as a
 * year to find the installed program's file version through AppRegistry. The master version, then
 * the patch version, is compared with the installed version. Any exception gives false.
 */
using System;
using System.Diagnostics;
using System.Reflection;

using Bra.Client.License;

namespace Bra.Client.Utility
{
    public class UpdateChecker
    {
        /// <summary>
        /// Product version of the executing assembly, read once when the checker is constructed.
        /// </summary>
        private string fileVersion;

        /// <summary>
        /// Static, so every UpdateChecker shares one instance; Initialize is called again on each
        /// check.
        /// </summary>
        private static readonly BcapLicenseAuthentication braManage
                        = new BcapLicenseAuthentication();

        public UpdateChecker()
        {
            // ファイルバージョン取得
            fileVersion = FileVersionInfo.GetVersionInfo( Assembly.GetExecutingAssembly().Location ).ProductVersion;
        }

        #region public methods

        /// <summary>
        /// ブルーリターンA アップデートチェック
        /// </summary>
        /// <returns>true:アップデートあり, false:アップデートがないか確認できない</returns>
        public bool ExistUpdateModule()
        {
            string braLicenseKey = string.Empty;
            bool   retVal;

            try
            {
                // １．レジストリからライセンスキーを取得
                braLicenseKey = AppRegistry.GetBRALicenseKey();
                // Without a license key the server is not queried and no update is reported.
                if ( string.IsNullOrEmpty( braLicenseKey ) )
                {
                    return false;
                }

                // ２．ライセンスサーバにモジュール情報を取得する
                braManage.Initialize( fileVersion );
                BcapModuleInfoList moduleList = braManage.GetModuleInfoList( braLicenseKey );

                if ( moduleList.Count == 0 )
                    return false;

                // Only the first module in the list is considered.
                BcapModuleInfo moduleInfo = moduleList[ 0 ];

                // ３．プログラムバージョン取得
                int year = int.Parse( moduleInfo.MasterModuleVersion.Split( '.' )[0] );
                string programVersion = AppRegistry.GetBRAProgramVersion( year );
                // A missing path value, missing file or empty version is reported as an update.
                if ( string.IsNullOrEmpty( programVersion ) )
                {
                    // プログラムパスが取得できないのでアップデートする
                    return true;
                }

                // ４．版数チェック
                bool isNewVer = false;
                if ( CompareVersion( moduleInfo.MasterModuleVersion, programVersion ) > 0 )
                {
                    isNewVer = true;
                }
                else
                {
                    // 派生モジュールチェック
                    if ( string.IsNullOrEmpty( moduleInfo.PatchModuleVersion ) == false )
                    {
                        if ( CompareVersion( moduleInfo.PatchModuleVersion, programVersion ) > 0 )
                        {
                            isNewVer = true;
                        }
                    }
                }

                retVal = isNewVer;
            }
            catch{
                retVal = false;
            }
            return retVal;
        }
        #endregion

        #region private methods

        /// <summary>
        /// Splits both strings on commas and dots and compares the parts as integers, treating any
        /// non-numeric part as 0. Returns the difference at the first unequal part; if all shared
        /// parts match, the one with more parts is larger. For example "2015.2.0" against
        /// "2015.1.9" returns 1, and "2015.1.0" against "2015.1" returns 1.
        /// </summary>
        private static int CompareVersion( string version1, string version2)
		{
            char[] splitChar = { ',', '.' };
    		string[] strLeft  = version1.Split(splitChar);
    		string[] strRight = version2.Split(splitChar);

		    for( int i=0; i< strLeft.Length && i < strRight.Length; i++)
		    {
		        int lInt;
		        if ( !int.TryParse( strLeft[i], out lInt ) ) {
                    lInt = 0;
                }
        
		        int rInt;
		        if ( !int.TryParse( strRight[i], out rInt ) ) {
                    rInt = 0;
                }
        
		        if(lInt != rInt) {
                    return (lInt - rInt);
                }
		    }
            // Equal lengths give 0, meaning the versions are equal.
            return (strLeft.Length - strRight.Length);
		}
        #endregion
    }
}
