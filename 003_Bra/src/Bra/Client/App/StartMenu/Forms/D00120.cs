/*
 * Edits the network settings: on load the current NetworkConfig from AppDataModel fills the
 * controls, and on OK the inputs are validated, packed into a new NetworkConfig and saved back.
 * The dialog closes with OK only when the save succeeds, and the proxy fields can be edited only
 * while the proxy check box is ticked.
 */
using System;
using System.Windows.Forms;
using Bra.Client.App.StartMenu.Config;
using Bra.Client.App.StartMenu.Utilities;

namespace Bra.Client.App.StartMenu.Forms
{
    /// <summary>
    /// ネットワーク設定
    /// </summary>
    public partial class D00120 : Dialog
    {
        /// <summary>
        /// コンストラクタ
        /// </summary>
        public D00120()
        {
            // デザイナで生成されたコードを実行
            InitializeComponent();
        }

        /// <summary>
        /// オンロードイベント処理(現在の設定を表示する)
        /// </summary>
        private void D00120_Load(object sender, EventArgs e)
        {
            NetworkConfig setting = AppDataModel.Instance.GetNetworkSetting();
            this.chkEnableProxy.Checked = setting.EnableProxy;
            this.txtServerName.Text = setting.ServerName;
            this.txtPortNo.Text = setting.PortNo;
            this.txtUserID.Text = setting.UserID;
            this.txtPassword.Text = setting.Password;
            this.txtTransferSize.Text = setting.TransferSize.ToString();
            // Called directly because assigning Checked raises CheckedChanged only when the value
            // changes, so if the saved value equals the control's initial state the proxy group's
            // enabled state would not otherwise be synchronised.
            this.chkEnableProxy_CheckedChanged(sender, e);
        }

        /// <summary>
        /// プロキシを使用する場合のみプロキシの入力欄を有効にする
        /// </summary>
        private void chkEnableProxy_CheckedChanged(object sender, EventArgs e)
        {
            this.grpProxy.Enabled = this.chkEnableProxy.Checked;
        }

        /// <summary>
        /// OKボタンクリックイベント処理(入力チェックの後、保存する)
        /// </summary>
        private void btnOK_Click(object sender, EventArgs e)
        {
            // Server name and port are checked only when the proxy is enabled; with it off,
            // whatever text those boxes hold is still saved without checking.
            if (this.chkEnableProxy.Checked)
            {
                if (!ValueValidator.IsValidServerName(this.txtServerName.Text))
                {
                    AppMessage.Show(this, MessageID.BSMS_1240);
                    this.txtServerName.Focus();
                    return;
                }
                if (!ValueValidator.IsValidPortNo(this.txtPortNo.Text))
                {
                    AppMessage.Show(this, MessageID.BSMS_1320);
                    this.txtPortNo.Focus();
                    return;
                }
            }
            int transferSize;
            // Transfer size is always checked: empty or non-numeric text fails TryParse, and a
            // parsed number must still pass IsValidTransferSize. Each failure shows its message,
            // focuses the box at fault and leaves the dialog open.
            if (!int.TryParse(this.txtTransferSize.Text, out transferSize) || !ValueValidator.IsValidTransferSize(transferSize))
            {
                AppMessage.Show(this, MessageID.BSMS_1330);
                this.txtTransferSize.Focus();
                return;
            }

            NetworkConfig setting = new NetworkConfig()
            {
                EnableProxy = this.chkEnableProxy.Checked,
                ServerName = this.txtServerName.Text,
                PortNo = this.txtPortNo.Text,
                UserID = this.txtUserID.Text,
                Password = this.txtPassword.Text,
                TransferSize = transferSize,
            };
            // If saving throws, the error is logged and reported and the dialog stays open with
            // the user's input intact, so DialogResult is set only after a successful save.
            try
            {
                AppDataModel.Instance.SetNetworkSetting(setting);
            }
            catch (Exception ex)
            {
                LogWriter.WriteErrorLog(this, "btnOK_Click", ex);
                AppMessage.Show(this, MessageID.BSMS_1020);
                return;
            }
            this.DialogResult = DialogResult.OK;
            this.Close();
        }
    }
}
