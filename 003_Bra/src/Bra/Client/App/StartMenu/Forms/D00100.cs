/*
 * Runs the license settings dialog: the user picks online or offline use, and for online use the
 * typed key is checked, the D00110 dialog may be shown, and the key is written to the registry
 * before this dialog closes with OK. The constructors store the mode and starting key, then
 * InitializeControl picks the starting radio button and records it in isInitialOnline. btnOK_Click
 * reads isInitialOnline to refuse a switch from online to offline when the dialog was opened from
 * the menu. Every early return leaves the dialog open, and only the final branch sets
 * DialogResult.OK.
 */
using System;
using System.Windows.Forms;

namespace Bra.Client.App.StartMenu.Forms
{
    public partial class D00100 : Dialog
    {
        /// <summary>
        /// D00100(BRAライセンス設定)の動作モード
        /// </summary>
        public enum Mode
        {
            /// <summary>
            /// 起動時
            /// </summary>
            Startup,

            /// <summary>
            /// メニュー画面右上の「BRAライセンス設定」ボタンクリック時
            /// </summary>
            Menu
        }

        /// <summary>
        /// 起動モード
        /// </summary>
        private Mode createMode;

        /// <summary>
        /// 起動時のオンオフライン
        /// </summary>
        private bool isInitialOnline;

        /// <summary>
        /// ライセンスキー
        /// </summary>
        public string LicenseKey { get; private set; }

        /// <summary>
        /// コンストラクタ
        /// </summary>
        public D00100()
        {
            // The parameterless form acts as Startup mode with no key, so online starts checked
            // and the key box starts empty.
            this.createMode = Mode.Startup;
            this.LicenseKey = String.Empty;
            this.InitializeComponent();
            this.InitializeControl();
        }

        /// <summary>
        /// コンストラクタ
        /// </summary>
        /// <param name="createMode">動作モード</param>
        /// <param name="licenseKey">ライセンスキー</param>
        public D00100(Mode createMode, string licenseKey)
        {
            this.createMode = createMode;
            // A null key becomes an empty string, so the IsNullOrEmpty test in InitializeControl
            // and the key comparison in btnOK_Click treat null and empty as the same value.
            this.LicenseKey = licenseKey ?? String.Empty;
            // InitializeComponent must run first, because InitializeControl writes into the text
            // box and radio buttons that it creates.
            this.InitializeComponent();
            this.InitializeControl();
        }

        /// <summary>
        /// コントロールの初期化
        /// </summary>
        private void InitializeControl()
        {
            this.txtLicenseKey.Text = this.LicenseKey;

            // Startup mode always starts online, whatever key was passed.
            if (this.createMode == Mode.Startup)
            {
                this.rdoOnline.Checked = true;
                this.isInitialOnline = true;
            }
            else
            {
                // From the menu, an empty key selects offline and any other key selects online.
                if (String.IsNullOrEmpty(this.LicenseKey))
                {
                    // Checking rdoOffline unchecks rdoOnline, which raises rdo_CheckedChanged
                    // (wired only to rdoOnline) and disables the key box.
                    this.rdoOffline.Checked = true;
                    this.isInitialOnline = false;
                }
                else
                {
                    this.rdoOnline.Checked = true;
                    this.isInitialOnline = true;
                }
            }
        }

        /// <summary>
        /// ラジオボタンのチェック状態が変更されたときは、ライセンスキーの入力状態を変更します
        /// </summary>
        /// <param name="sender">this</param>
        /// <param name="e">イベントオブジェクト</param>
        private void rdo_CheckedChanged(object sender, EventArgs e)
        {
            // Only rdoOnline raises this event, but it fires on both checking and unchecking, so
            // the state of each button is read here.
            if (this.rdoOnline.Checked)
            {
                this.txtLicenseKey.Enabled = true;
            }
            if (this.rdoOffline.Checked)
            {
                this.txtLicenseKey.Enabled = false;
            }
        }

        /// <summary>
        /// 画面の「OK」ボタンのクリック処理
        /// </summary>
        /// <param name="sender">this</param>
        /// <param name="e">イベントオブジェクト</param>
        /// <remarks>
        /// <para>【処理内容】</para>
        /// <para>インターネット環境でのご利用</para>
        /// <para>　本人確認の処理を行います。</para>
        /// <para>インターネット未接続でのご利用</para>
        /// <para>　入力のチェックは行いません。</para>
        /// </remarks>
        private void btnOK_Click(object sender, EventArgs e)
        {
            // 入力値
            string inputLicenseKey = this.txtLicenseKey.Text;
            // Set by ActivatableLicenseCheck or by the expired-date catch branch; when it is true,
            // the D00110 dialog is skipped.
            bool isUpdateNotLicense = false;
            // True only for the expired-date error; it stops ActivateLicense from being called
            // later.
            bool isBcapDateTimeErrorContinue = false;
            // Stays null if the check throws; it is used only when D00110 is opened, and the
            // expired case skips that dialog.
            string userGrouping = null;

            if (this.rdoOnline.Checked)
            {
                // ライセンスキーがnullか「」(String.Empty)
                if (String.IsNullOrEmpty(inputLicenseKey))
                {
                    AppMessage.Show(this, MessageID.BSMS_1030);
                    this.txtLicenseKey.Focus();
                    return;
                }

                //2100年分確認
                try 
                {
                    // If this throws, GetLicenseInfo is not reached and userGrouping keeps its
                    // null value.
                    AppDataModel.Instance.ActivatableLicenseCheck(inputLicenseKey, out isUpdateNotLicense);
                    var licenseInfo = AppDataModel.Instance.GetLicenseInfo(inputLicenseKey);
                    userGrouping = licenseInfo.UserGroupingCode;
                }
                catch(Exception ex)
                {
                    //ブルーリターンのエラーメッセージ表示用
                    MessageID messageID = MessageID.BSMS_1250;

                    //BCAPエラー情報
                    Bra.Client.License.BcapException bcapException = ex as Bra.Client.License.BcapException;

                    // Any other exception, or a BcapException with another code, keeps BSMS_1250,
                    // shows it and ends the click.
                    if (bcapException != null)
                    {
                        if (bcapException.ErrorCode == "EBCAP_EXPIRATIONDATE_OVER")
                        {
                            //有効期限が終了してる
                            isBcapDateTimeErrorContinue = true;

                            //ブルーリターンAのエラーメッセージ表示しない
                            isUpdateNotLicense = true;
                            // MessageID.None lets the test below fall through, so an expired date
                            // goes on to the saving steps instead of returning.
                            messageID = MessageID.None;
                        }
                        else if(bcapException.ErrorCode == "EBCAP_LICENSEKEY_NOT_FOUND")
                        {
                            messageID = MessageID.BSMS_1040;
                        }
                    }
                    
                    //エラーがあるとき
                    if(messageID != MessageID.None)
                    {
                        //メッセージ表示
                        AppMessage.Show(this, messageID);
                        this.txtLicenseKey.Focus();
                        //処理中断
                        return;
                    }
                }
            }
            
            //メニューから起動し、オンラインからオフラインへ変更した場合
            if (this.rdoOffline.Checked && this.createMode == Mode.Menu && this.isInitialOnline)
            {
                // Example: opened from the menu with a saved key (isInitialOnline true) and
                // offline picked, the message is shown, online is checked again and the dialog
                // stays open.
                AppMessage.Show(this, MessageID.BSMS_1260);
                this.rdoOnline.Checked = true;
                this.rdoOnline.Focus();
            }
            else
            {
                // オンライン
                if (this.rdoOnline.Checked)
                {
                    // An exception from D00110, ActivateLicense, the registry write or the history
                    // clearing ends in BSMS_1250 and leaves the dialog open.
                    try
                    {
                        //ブルーリターンAのエラーメッセージ表示
                        if (!isUpdateNotLicense) 
                        {
                            // D00110(本人確認の入力、提供処理)を開き、提供処理を行います
                            var f = new D00110(D00110.Mode.D00100, inputLicenseKey, Convert.ToInt32(userGrouping));
                            // Any result other than OK returns with nothing saved and this dialog
                            // still open.
                            var result = f.ShowDialog(this);

                            if (result == DialogResult.OK)
                            {
                                // レジストリに確定したライセンスキーを書き込む
                                AppDataModel.Instance.WriteLicenseKeyToRegistry(inputLicenseKey);

                                // サーバ別に契約情報表示履歴をクリアする
                                if (inputLicenseKey != LicenseKey)
                                {
                                    // LicenseKey still holds the key given to the constructor, so
                                    // the history is cleared only when a different key is saved;
                                    // with no earlier key, LicenseKey is empty and any saved key
                                    // clears it.
                                    AppDataModel.Instance.ClearContractStatusDisplayHistory();
                                }
                            }
                            else
                            {
                                //「OK」ボタンクリック以外(Dispose等)の場合
                                return;
                            }
                        }
                        else 
                        {
                            //2100あり、1年分無しの場合
                            if (isUpdateNotLicense)
                            {
                                // BCAPの104エラー時の場合
                                // 2100年あり、1年分無しの場合、やむを得ない場合とし、オンラインで起動する
                                if(!isBcapDateTimeErrorContinue) 
                                {
                                    // Reached only when the check set isUpdateNotLicense;
                                    // activation is skipped for the expired-date error, but the
                                    // key is still saved below.
                                    AppDataModel.Instance.ActivateLicense(inputLicenseKey, null);
                                }

                                // レジストリに確定したライセンスキーを書き込む
                                AppDataModel.Instance.WriteLicenseKeyToRegistry(inputLicenseKey);

                                // サーバ別に契約情報表示履歴をクリアする
                                if (inputLicenseKey != LicenseKey)
                                {
                                    AppDataModel.Instance.ClearContractStatusDisplayHistory();
                                }
                            }
                        }
                    }
                    catch (Exception)
                    {
                        AppMessage.Show(this, MessageID.BSMS_1250);
                        this.txtLicenseKey.Focus();
                        return;
                    }
                }

                // ダイアログを「OK」のリザルト値で閉じる
                this.DialogResult = DialogResult.OK;
                // Offline choices reach here with no check and no registry write; LicenseKey is
                // never reassigned, so after closing it still returns the key that was passed in.
                this.Close();
            }
        }
    }
}
