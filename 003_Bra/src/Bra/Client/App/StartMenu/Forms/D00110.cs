/*
 * Dialog for choosing how notices are received: by e-mail (up to three addresses), by fax (a
 * three-part number), or not at all. The constructor prepares the warning icons, selects e-mail
 * and sets the extra notice from the grouping code. On load in change mode, it fills the fields
 * from the stored contact info and flags addresses or numbers that failed before. The OK handler
 * validates only the selected method, builds a UserProfileInfo, then either saves it (change mode)
 * or activates the license with it (new registration mode); the dialog closes only if that call
 * succeeds.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace Bra.Client.App.StartMenu.Forms
{
    /// <summary>
    /// お知らせ設定
    /// </summary>
    public partial class D00110 : Dialog
    {
        /// <summary>
        /// お知らせ設定フォームモード
        /// </summary>
        public enum Mode
        {
            /// <summary>
            /// 変更
            /// </summary>
            D00010,
            /// <summary>
            /// 新規登録
            /// </summary>
            D00100
        }

        /// <summary>
        /// 作成モード
        /// </summary>
        private Mode createMode;
        /// <summary>
        /// Addresses that failed delivery before, compared without regard to case. It stays empty
        /// in new registration mode, because Load returns before replacing it, so the
        /// failed-address checks in btnOK_Click then never block.
        /// </summary>
        private Dictionary<string, object> failedEmails = new Dictionary<string, object>(StringComparer.InvariantCultureIgnoreCase);
        /// <summary>
        /// The fax number that failed before, in the same hyphen-joined form that btnOK_Click
        /// builds; it is replaced only in change mode.
        /// </summary>
        private string failedFaxNo = string.Empty;
        /// <summary>
        /// Used only in new registration mode, when btnOK_Click passes it to ActivateLicense.
        /// </summary>
        private string licenseKey;

        /// <summary>
        /// コンストラクタ
        /// </summary>
        /// <param name="createMode">
        /// 作成モード
        /// </param>
        /// <param name="licenseKey">
        /// ライセンスキー
        /// </param>
        public D00110(Mode createMode, string licenseKey, int userGroupingCode)
        {
            this.createMode = createMode;
            this.licenseKey = licenseKey;

            // デザイナで生成されたコードを実行
            InitializeComponent();

            // Every icon gets the same warning image, but all stay hidden until Load finds a
            // stored address or number in the failed data.
            picEmail1.Image = Properties.Resources.warning.ToBitmap();
            picEmail2.Image = Properties.Resources.warning.ToBitmap();
            picEmail3.Image = Properties.Resources.warning.ToBitmap();
            picFax.Image    = Properties.Resources.warning.ToBitmap();
            picEmail1.Visible = false;
            picEmail2.Visible = false;
            picEmail3.Visible = false;
            picFax.Visible    = false;

            // InitializeComponent has already wired rdoEmailFax_CheckedChanged, so this change
            // from unchecked fires it: the e-mail fields are enabled and the fax fields disabled.
            // New registration mode relies on this state, since Load returns early.
            this.rdoEmail.Checked = true;

            // Code 2 and code 9 each show a fixed notice that mail or another method is used
            // regardless of this setting; any other code leaves the label blank.
            switch(userGroupingCode)
            {
            case 2:
                this.lblAdditionalMessage.Text = "このアカウントは会用アカウントですので、\r\n本設定に関わらず郵送にて資材(CD、周知文等)を送付いたします。";
                break;
            case 9:
                this.lblAdditionalMessage.Text = "このアカウントは操作指導用アカウントですので、\r\n本設定に関わらず別の方法でお知らせします。";
                break;
            default:
                this.lblAdditionalMessage.Text = string.Empty;
                break;
            }
        }

        /// <summary>
        /// オンロードイベント処理
        /// </summary>
        /// <param name="sender">
        /// イベント発生オブジェクト
        /// </param>
        /// <param name="e">
        /// イベント引数
        /// </param>
        private void D00110_Load(object sender, EventArgs e)
        {
            // New registration has no stored contact info, so the defaults from the constructor
            // are kept.
            if (this.createMode == Mode.D00100)
            {
                return;
            }

            var profile = AppDataModel.Instance.ContactInfo;
            this.failedEmails = profile.FailedEmails;
            this.failedFaxNo  = profile.FailedFaxNo;

            // None is handled like Email, so a profile with no method yet shows the e-mail fields.
            switch (profile.ContactSetting.Contact)
            {
            case ContactType.None:
            case ContactType.Email:
                this.rdoEmail.Checked = true;
                this.txtEmail1.Text = profile.ContactSetting.Email1;
                this.txtEmail2.Text = profile.ContactSetting.Email2;
                this.txtEmail3.Text = profile.ContactSetting.Email3;
                // A stored address gets a warning icon when it appears among the failed addresses.
                if (this.failedEmails.ContainsKey(profile.ContactSetting.Email1))
                {
                    this.picEmail1.Visible = true;
                }
                if (this.failedEmails.ContainsKey(profile.ContactSetting.Email2))
                {
                    this.picEmail2.Visible = true;
                }
                if (this.failedEmails.ContainsKey(profile.ContactSetting.Email3))
                {
                    this.picEmail3.Visible = true;
                }
                break;
            case ContactType.Fax:
                this.rdoFAX.Checked = true;
                if (!string.IsNullOrEmpty(profile.ContactSetting.FaxNo))
                {
                    // A stored number is expected as three hyphen-separated parts, e.g.
                    // "03-1234-5678" fills the boxes with "03", "1234" and "5678".
                    string[] faxNo = profile.ContactSetting.FaxNo.Split(new char[] { '-' });
                    this.txtFax1.Text = faxNo[0];
                    this.txtFax2.Text = faxNo[1];
                    this.txtFax3.Text = faxNo[2];
                    // The whole stored number is compared with the failed number.
                    if (profile.ContactSetting.FaxNo == this.failedFaxNo)
                    {
                        this.picFax.Visible = true;
                    }
                }
                break;
            case ContactType.Unnecessary:
                this.rdoUnnecessary.Checked = true;
                break;
            }
        }

        /// <summary>
        /// 通知の方法ラジオボタン状態変更イベント処理
        /// </summary>
        /// <param name="sender">
        /// イベント発生オブジェクト
        /// </param>
        /// <param name="e">
        /// イベント引数
        /// </param>
        private void rdoEmailFax_CheckedChanged(object sender, EventArgs e)
        {
            // All three radio buttons share this handler, and it fires both for the button losing
            // its check and for the one gaining it. Each call reads the current Checked state, so
            // either call leaves the same result. With "Unnecessary" selected, both groups are
            // disabled.
            this.lblEmail1.Enabled = this.rdoEmail.Checked;
            this.picEmail1.Enabled = this.rdoEmail.Checked;
            this.txtEmail1.Enabled = this.rdoEmail.Checked;
            this.lblEmail2.Enabled = this.rdoEmail.Checked;
            this.picEmail2.Enabled = this.rdoEmail.Checked;
            this.txtEmail2.Enabled = this.rdoEmail.Checked;
            this.lblEmail3.Enabled = this.rdoEmail.Checked;
            this.picEmail3.Enabled = this.rdoEmail.Checked;
            this.txtEmail3.Enabled = this.rdoEmail.Checked;
            
            this.lblFax.Enabled = this.rdoFAX.Checked;
            this.picFax.Enabled = this.rdoFAX.Checked;
            this.txtFax1.Enabled = this.rdoFAX.Checked;
            this.txtFax2.Enabled = this.rdoFAX.Checked;
            this.txtFax3.Enabled = this.rdoFAX.Checked;
            this.lblFaxSep1.Enabled = this.rdoFAX.Checked;
            this.lblFaxSep2.Enabled = this.rdoFAX.Checked;
        }

        /// <summary>
        /// OKボタンクリックイベント処理
        /// </summary>
        /// <param name="sender">
        /// イベント発生オブジェクト
        /// </param>
        /// <param name="e">
        /// イベント引数
        /// </param>
        private void btnOK_Click(object sender, EventArgs e)
        {
            // Only the branch for the checked button fills this profile. Each failed check shows a
            // message, moves focus to the offending box and returns without closing.
            UserProfileInfo profile = new UserProfileInfo();

            if (this.rdoEmail.Checked)
            {
                // e-mail入力チェック
                if (string.IsNullOrEmpty(this.txtEmail1.Text) &&
                    string.IsNullOrEmpty(this.txtEmail2.Text) &&
                    string.IsNullOrEmpty(this.txtEmail3.Text))
                {
                    AppMessage.Show(this, MessageID.BSMS_1080);
                    this.txtEmail1.Focus();
                    return;
                }
                Regex mailFormat = new Regex(@"^[\w\W]+@[\w\W]+\.[\w\W]+$");
                if (!string.IsNullOrEmpty(this.txtEmail1.Text) && !mailFormat.IsMatch(this.txtEmail1.Text))
                {
                    AppMessage.Show(this, MessageID.BSMS_1060);
                    this.txtEmail1.Focus();
                    return;
                }
                if (!string.IsNullOrEmpty(this.txtEmail2.Text) && !mailFormat.IsMatch(this.txtEmail2.Text))
                {
                    AppMessage.Show(this, MessageID.BSMS_1060);
                    this.txtEmail2.Focus();
                    return;
                }
                if (!string.IsNullOrEmpty(this.txtEmail3.Text) && !mailFormat.IsMatch(this.txtEmail3.Text))
                {
                    AppMessage.Show(this, MessageID.BSMS_1060);
                    this.txtEmail3.Focus();
                    return;
                }
                if (!string.IsNullOrEmpty(this.txtEmail1.Text))
                {
                    if (!string.IsNullOrEmpty(this.txtEmail2.Text) &&
                        string.Compare(this.txtEmail1.Text, this.txtEmail2.Text, true) == 0)
                    {
                        AppMessage.Show(this, MessageID.BSMS_1280);
                        this.txtEmail2.Focus();
                        return;
                    }
                    if (!string.IsNullOrEmpty(this.txtEmail3.Text) &&
                        string.Compare(this.txtEmail1.Text, this.txtEmail3.Text, true) == 0)
                    {
                        AppMessage.Show(this, MessageID.BSMS_1280);
                        this.txtEmail3.Focus();
                        return;
                    }
                }
                if (!string.IsNullOrEmpty(this.txtEmail2.Text) &&
                    !string.IsNullOrEmpty(this.txtEmail3.Text) &&
                    string.Compare(this.txtEmail2.Text, this.txtEmail3.Text, true) == 0)
                {
                    AppMessage.Show(this, MessageID.BSMS_1280);
                    this.txtEmail3.Focus();
                    return;
                }

                // 過去に配信失敗したアドレスは登録できない
                if (this.failedEmails.ContainsKey(this.txtEmail1.Text))
                {
                    AppMessage.Show(this, MessageID.BSMS_1060);
                    this.txtEmail1.Focus();
                    return;
                }
                if (this.failedEmails.ContainsKey(this.txtEmail2.Text))
                {
                    AppMessage.Show(this, MessageID.BSMS_1060);
                    this.txtEmail2.Focus();
                    return;
                }
                if (this.failedEmails.ContainsKey(this.txtEmail3.Text))
                {
                    AppMessage.Show(this, MessageID.BSMS_1060);
                    this.txtEmail3.Focus();
                    return;
                }
                // Blank boxes are stored as they are, so the profile can hold fewer than three
                // addresses.
                profile.Contact = ContactType.Email;
                profile.Email1 = this.txtEmail1.Text;
                profile.Email2 = this.txtEmail2.Text;
                profile.Email3 = this.txtEmail3.Text;
            }
            if (this.rdoFAX.Checked)
            {
                // FAX入力チェック
                if (string.IsNullOrEmpty(this.txtFax1.Text) &&
                    string.IsNullOrEmpty(this.txtFax2.Text) &&
                    string.IsNullOrEmpty(this.txtFax3.Text))
                {
                    AppMessage.Show(this, MessageID.BSMS_1090);
                    this.txtFax1.Focus();
                    return;
                }
                else if (string.IsNullOrEmpty(this.txtFax1.Text) ||
                         string.IsNullOrEmpty(this.txtFax2.Text) ||
                         string.IsNullOrEmpty(this.txtFax3.Text))
                {
                    AppMessage.Show(this, MessageID.BSMS_1070);
                    this.txtFax1.Focus();
                    return;
                }
                // The parts are joined with hyphens, e.g. "03", "1234" and "5678" become
                // "03-1234-5678". This is the same form that Load splits and that failedFaxNo is
                // compared against.
                string faxNo = string.Format("{0}-{1}-{2}", this.txtFax1.Text, this.txtFax2.Text, this.txtFax3.Text);

                // 過去に配信失敗したFAXは登録できない
                if (faxNo == this.failedFaxNo)
                {
                    AppMessage.Show(this, MessageID.BSMS_1070);
                    this.txtFax1.Focus();
                    return;
                }

                profile.Contact = ContactType.Fax;
                profile.FaxNo = faxNo;
            }
            if (this.rdoUnnecessary.Checked)
            {
                profile.Contact = ContactType.Unnecessary;
            }

            // Change mode saves the profile. New registration activates the license with it. Any
            // exception shows the mode's own error message and keeps the dialog open, so the user
            // can retry.
            if (this.createMode == Mode.D00010)
            {
                try
                {
                    AppDataModel.Instance.SetContactInfo(profile);
                }
                catch
                {
                    AppMessage.Show(this, MessageID.BSMS_1050);
                    return;
                }
            }
            else if (this.createMode == Mode.D00100)
            {
                try
                {
                    AppDataModel.Instance.ActivateLicense(this.licenseKey, profile);
                }
                catch
                {
                    AppMessage.Show(this, MessageID.BSMS_1250);
                    return;
                }
            }
            // Setting DialogResult to OK is the only way this dialog reports success; the Cancel
            // button returns Cancel.
            this.DialogResult = DialogResult.OK;
            Close();
        }

    }
}
