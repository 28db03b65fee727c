using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Bra.Client.App.StartMenu.Forms
{
    partial class D00100
    {
        /// <summary>
        /// 必要なデザイナー変数です。
        /// </summary>
        private IContainer components = null;

        /// <summary>
        /// 使用中のリソースをすべてクリーンアップします。
        /// </summary>
        /// <param name="disposing">マネージリソースを破棄する場合は true を指定し、その他の場合は false を指定します。</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows フォーム デザイナーで生成されたコード

        /// <summary>
        /// デザイナー サポートに必要なメソッドです。このメソッドの内容を
        /// コード エディターで変更しないでください。
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(D00100));
            this.btnCancel = new Button();
            this.btnOK = new Button();
            this.txtLicenseKey = new LicenseKeyTextBox();
            this.lblLicenseKey = new Label();
            this.lblOnline1 = new Label();
            this.picImage = new PictureBox();
            this.rdoOnline = new RadioButton();
            this.rdoOffline = new RadioButton();
            this.lblOffline3 = new Label();
            this.lblOffline2 = new Label();
            this.lblOffline1 = new Label();
            this.lblOnline3 = new Label();
            this.lblOnline2 = new Label();
            this.lblOnline4 = new Label();
            this.lblOffline4 = new Label();
            ((System.ComponentModel.ISupportInitialize)(this.picImage)).BeginInit();
            this.SuspendLayout();
            // 
            // btnCancel
            // 
            this.btnCancel.Anchor = ((AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Right)));
            this.btnCancel.DialogResult = DialogResult.Cancel;
            this.btnCancel.Location = new Point(650, 482);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new Size(120, 28);
            this.btnCancel.TabIndex = 13;
            this.btnCancel.Text = "キャンセル";
            this.btnCancel.UseVisualStyleBackColor = true;
            // 
            // btnOK
            // 
            this.btnOK.Anchor = ((AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Right)));
            this.btnOK.Location = new Point(524, 482);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new Size(120, 28);
            this.btnOK.TabIndex = 12;
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // txtLicenseKey
            // 
            this.txtLicenseKey.CharacterCasing = CharacterCasing.Upper;
            this.txtLicenseKey.Font = new Font("MS UI Gothic", 15.75F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(128)));
            this.txtLicenseKey.ImeMode = ImeMode.Disable;
            this.txtLicenseKey.Location = new Point(146, 71);
            this.txtLicenseKey.MaxLength = 41;
            this.txtLicenseKey.Name = "txtLicenseKey";
            this.txtLicenseKey.RawText = "";
            this.txtLicenseKey.Size = new Size(252, 28);
            this.txtLicenseKey.TabIndex = 4;
            // 
            // lblLicenseKey
            // 
            this.lblLicenseKey.AutoSize = true;
            this.lblLicenseKey.Location = new Point(44, 69);
            this.lblLicenseKey.Name = "lblLicenseKey";
            this.lblLicenseKey.Size = new Size(94, 30);
            this.lblLicenseKey.TabIndex = 3;
            this.lblLicenseKey.Text = "ライセンスキー：\r\n(右図赤枠)";
            // 
            // lblOnline1
            // 
            this.lblOnline1.AutoSize = true;
            this.lblOnline1.Location = new Point(25, 46);
            this.lblOnline1.Name = "lblOnline1";
            this.lblOnline1.Size = new Size(238, 15);
            this.lblOnline1.TabIndex = 2;
            this.lblOnline1.Text = "・BRAライセンスキーを入力してください。";
            // 
            // picImage
            // 
            this.picImage.Anchor = ((AnchorStyles)((AnchorStyles.Top | AnchorStyles.Right)));
            this.picImage.BackColor = Color.White;
            this.picImage.Image = global::Bra.Client.App.StartMenu.Properties.Resources.licenseKeyNotice;
            this.picImage.Location = new Point(452, 12);
            this.picImage.Name = "picImage";
            this.picImage.Size = new Size(318, 450);
            this.picImage.SizeMode = PictureBoxSizeMode.StretchImage;
            this.picImage.TabIndex = 9;
            this.picImage.TabStop = false;
            // 
            // rdoOnline
            // 
            this.rdoOnline.AutoSize = true;
            this.rdoOnline.Checked = true;
            this.rdoOnline.Font = new Font("MS UI Gothic", 15.75F, FontStyle.Bold | FontStyle.Underline, GraphicsUnit.Point, ((byte)(128)));
            this.rdoOnline.Location = new Point(12, 12);
            this.rdoOnline.Name = "rdoOnline";
            this.rdoOnline.Size = new Size(341, 25);
            this.rdoOnline.TabIndex = 0;
            this.rdoOnline.TabStop = true;
            this.rdoOnline.Text = "インターネット環境でのご利用(推奨)";
            this.rdoOnline.UseVisualStyleBackColor = true;
            this.rdoOnline.CheckedChanged += new System.EventHandler(this.rdo_CheckedChanged);
            // 
            // rdoOffline
            // 
            this.rdoOffline.AutoSize = true;
            this.rdoOffline.Font = new Font("MS UI Gothic", 15.75F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(128)));
            this.rdoOffline.Location = new Point(12, 303);
            this.rdoOffline.Name = "rdoOffline";
            this.rdoOffline.Size = new Size(305, 25);
            this.rdoOffline.TabIndex = 1;
            this.rdoOffline.Text = "インターネット未接続でのご利用";
            this.rdoOffline.UseVisualStyleBackColor = true;
            // 
            // lblOffline3
            // 
            this.lblOffline3.AutoSize = true;
            this.lblOffline3.Location = new Point(25, 414);
            this.lblOffline3.Margin = new Padding(4, 0, 4, 0);
            this.lblOffline3.Name = "lblOffline3";
            this.lblOffline3.Size = new Size(381, 45);
            this.lblOffline3.TabIndex = 11;
            this.lblOffline3.Text = "・「インターネット環境でのご利用」に変更する場合は、\r\n　スタートメニュー画面右上の「設定」-「BRAライセンス設定」から\r\n　随時変更可能です。";
            // 
            // lblOffline2
            // 
            this.lblOffline2.AutoSize = true;
            this.lblOffline2.Location = new Point(25, 383);
            this.lblOffline2.Margin = new Padding(4, 0, 4, 0);
            this.lblOffline2.Name = "lblOffline2";
            this.lblOffline2.Size = new Size(407, 15);
            this.lblOffline2.TabIndex = 10;
            this.lblOffline2.Text = "・継続利用にはブルーリターンA起動時にキーコード認証が必要です。";
            // 
            // lblOffline1
            // 
            this.lblOffline1.AutoSize = true;
            this.lblOffline1.Location = new Point(25, 337);
            this.lblOffline1.Margin = new Padding(4, 0, 4, 0);
            this.lblOffline1.Name = "lblOffline1";
            this.lblOffline1.Size = new Size(384, 30);
            this.lblOffline1.TabIndex = 9;
            this.lblOffline1.Text = "・ダウンロードによるブルーリターンA の自動アップデート（更新）は、\r\n　ご利用できません(CDによる提供のみとなります)。";
            // 
            // lblOnline3
            // 
            this.lblOnline3.AutoSize = true;
            this.lblOnline3.Location = new Point(25, 154);
            this.lblOnline3.Margin = new Padding(4, 0, 4, 0);
            this.lblOnline3.Name = "lblOnline3";
            this.lblOnline3.Size = new Size(322, 30);
            this.lblOnline3.TabIndex = 6;
            this.lblOnline3.Text = "・メールアドレスまたはFAX番号を登録いただくと、\r\n　ブルーリターンAに関する様々な情報をお届けします。";
            // 
            // lblOnline2
            // 
            this.lblOnline2.AutoSize = true;
            this.lblOnline2.Location = new Point(25, 110);
            this.lblOnline2.Margin = new Padding(4, 0, 4, 0);
            this.lblOnline2.Name = "lblOnline2";
            this.lblOnline2.Size = new Size(373, 30);
            this.lblOnline2.TabIndex = 5;
            this.lblOnline2.Text = "・ダウンロードで自動的に最新のブルーリターンA が入手できます\r\n　(CDは送付されません)。";
            // 
            // lblOnline4
            // 
            this.lblOnline4.AutoSize = true;
            this.lblOnline4.Location = new Point(25, 198);
            this.lblOnline4.Margin = new Padding(4, 0, 4, 0);
            this.lblOnline4.Name = "lblOnline4";
            this.lblOnline4.Size = new Size(400, 30);
            this.lblOnline4.TabIndex = 7;
            this.lblOnline4.Text = "・インターネット環境でのご利用が一時的にできない場合でも、\r\n　設定変更等の必要はありません(ブルーリターンAは利用できます)。";
            // 
            // lblOffline4
            // 
            this.lblOffline4.AutoSize = true;
            this.lblOffline4.Location = new Point(25, 242);
            this.lblOffline4.Margin = new Padding(4, 0, 4, 0);
            this.lblOffline4.Name = "lblOffline4";
            this.lblOffline4.Size = new Size(384, 30);
            this.lblOffline4.TabIndex = 8;
            this.lblOffline4.Text = "・この設定後に、「インターネット未接続でのご利用」に変更したい\r\n　場合は、ご所属の青色申告会にご連絡ください。";
            // 
            // D00100
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleDimensions = new SizeF(96F, 96F);
            this.AutoScaleMode = AutoScaleMode.Dpi;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new Size(782, 522);
            this.Controls.Add(this.lblOffline4);
            this.Controls.Add(this.lblOnline4);
            this.Controls.Add(this.rdoOffline);
            this.Controls.Add(this.lblOffline3);
            this.Controls.Add(this.lblOffline2);
            this.Controls.Add(this.lblOffline1);
            this.Controls.Add(this.lblOnline3);
            this.Controls.Add(this.lblOnline2);
            this.Controls.Add(this.rdoOnline);
            this.Controls.Add(this.picImage);
            this.Controls.Add(this.lblOnline1);
            this.Controls.Add(this.txtLicenseKey);
            this.Controls.Add(this.lblLicenseKey);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Icon = ((Icon)(resources.GetObject("$this.Icon")));
            this.Name = "D00100";
            this.Text = "BRAライセンス設定";
            ((System.ComponentModel.ISupportInitialize)(this.picImage)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private Button btnCancel;
        private Button btnOK;
        private LicenseKeyTextBox txtLicenseKey;
        private Label lblLicenseKey;
        private Label lblOnline1;
        private PictureBox picImage;
        private RadioButton rdoOnline;
        private RadioButton rdoOffline;
        private Label lblOffline3;
        private Label lblOffline2;
        private Label lblOffline1;
        private Label lblOnline3;
        private Label lblOnline2;
        private Label lblOnline4;
        private Label lblOffline4;
    }
}
