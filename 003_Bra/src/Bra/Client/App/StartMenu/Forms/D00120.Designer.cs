namespace Bra.Client.App.StartMenu.Forms
{
    partial class D00120
    {
        /// <summary>
        /// 必要なデザイナー変数です。
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 使用中のリソースをすべてクリーンアップします。
        /// </summary>
        /// <param name="disposing">マネージ リソースを破棄する場合は true を指定し、その他の場合は false を指定します。</param>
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
            this.chkEnableProxy = new System.Windows.Forms.CheckBox();
            this.grpProxy = new System.Windows.Forms.GroupBox();
            this.lblServerName = new System.Windows.Forms.Label();
            this.txtServerName = new System.Windows.Forms.TextBox();
            this.lblPortNo = new System.Windows.Forms.Label();
            this.txtPortNo = new TatsuzinClient.Common.Forms.TccomNumberTextBox();
            this.lblUserID = new System.Windows.Forms.Label();
            this.txtUserID = new System.Windows.Forms.TextBox();
            this.lblPassword = new System.Windows.Forms.Label();
            this.txtPassword = new System.Windows.Forms.TextBox();
            this.lblTransferSize = new System.Windows.Forms.Label();
            this.txtTransferSize = new TatsuzinClient.Common.Forms.TccomNumberTextBox();
            this.lblTransferSizeUnit = new System.Windows.Forms.Label();
            this.btnOK = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.grpProxy.SuspendLayout();
            this.SuspendLayout();
            // 
            // chkEnableProxy
            // 
            this.chkEnableProxy.AutoSize = true;
            this.chkEnableProxy.Location = new System.Drawing.Point(16, 14);
            this.chkEnableProxy.Name = "chkEnableProxy";
            this.chkEnableProxy.Size = new System.Drawing.Size(190, 19);
            this.chkEnableProxy.TabIndex = 0;
            this.chkEnableProxy.Text = "プロキシサーバを使用する";
            this.chkEnableProxy.UseVisualStyleBackColor = true;
            this.chkEnableProxy.CheckedChanged += new System.EventHandler(this.chkEnableProxy_CheckedChanged);
            // 
            // grpProxy
            // 
            this.grpProxy.Controls.Add(this.lblServerName);
            this.grpProxy.Controls.Add(this.txtServerName);
            this.grpProxy.Controls.Add(this.lblPortNo);
            this.grpProxy.Controls.Add(this.txtPortNo);
            this.grpProxy.Controls.Add(this.lblUserID);
            this.grpProxy.Controls.Add(this.txtUserID);
            this.grpProxy.Controls.Add(this.lblPassword);
            this.grpProxy.Controls.Add(this.txtPassword);
            this.grpProxy.Location = new System.Drawing.Point(16, 40);
            this.grpProxy.Name = "grpProxy";
            this.grpProxy.Size = new System.Drawing.Size(450, 160);
            this.grpProxy.TabIndex = 1;
            this.grpProxy.TabStop = false;
            this.grpProxy.Text = "プロキシサーバ";
            // 
            // lblServerName
            // 
            this.lblServerName.AutoSize = true;
            this.lblServerName.Location = new System.Drawing.Point(16, 30);
            this.lblServerName.Name = "lblServerName";
            this.lblServerName.Size = new System.Drawing.Size(80, 15);
            this.lblServerName.TabIndex = 0;
            this.lblServerName.Text = "アドレス：";
            // 
            // txtServerName
            // 
            this.txtServerName.Location = new System.Drawing.Point(120, 27);
            this.txtServerName.MaxLength = 256;
            this.txtServerName.Name = "txtServerName";
            this.txtServerName.Size = new System.Drawing.Size(310, 22);
            this.txtServerName.TabIndex = 1;
            // 
            // lblPortNo
            // 
            this.lblPortNo.AutoSize = true;
            this.lblPortNo.Location = new System.Drawing.Point(16, 62);
            this.lblPortNo.Name = "lblPortNo";
            this.lblPortNo.Size = new System.Drawing.Size(80, 15);
            this.lblPortNo.TabIndex = 2;
            this.lblPortNo.Text = "ポート：";
            // 
            // txtPortNo
            // 
            this.txtPortNo.Location = new System.Drawing.Point(120, 59);
            this.txtPortNo.MaxLength = 5;
            this.txtPortNo.Name = "txtPortNo";
            this.txtPortNo.Size = new System.Drawing.Size(70, 22);
            this.txtPortNo.TabIndex = 3;
            // 
            // lblUserID
            // 
            this.lblUserID.AutoSize = true;
            this.lblUserID.Location = new System.Drawing.Point(16, 94);
            this.lblUserID.Name = "lblUserID";
            this.lblUserID.Size = new System.Drawing.Size(80, 15);
            this.lblUserID.TabIndex = 4;
            this.lblUserID.Text = "ユーザID：";
            // 
            // txtUserID
            // 
            this.txtUserID.Location = new System.Drawing.Point(120, 91);
            this.txtUserID.MaxLength = 256;
            this.txtUserID.Name = "txtUserID";
            this.txtUserID.Size = new System.Drawing.Size(200, 22);
            this.txtUserID.TabIndex = 5;
            // 
            // lblPassword
            // 
            this.lblPassword.AutoSize = true;
            this.lblPassword.Location = new System.Drawing.Point(16, 126);
            this.lblPassword.Name = "lblPassword";
            this.lblPassword.Size = new System.Drawing.Size(80, 15);
            this.lblPassword.TabIndex = 6;
            this.lblPassword.Text = "パスワード：";
            // 
            // txtPassword
            // 
            this.txtPassword.Location = new System.Drawing.Point(120, 123);
            this.txtPassword.MaxLength = 256;
            this.txtPassword.Name = "txtPassword";
            this.txtPassword.Size = new System.Drawing.Size(200, 22);
            this.txtPassword.TabIndex = 7;
            this.txtPassword.UseSystemPasswordChar = true;
            // 
            // lblTransferSize
            // 
            this.lblTransferSize.AutoSize = true;
            this.lblTransferSize.Location = new System.Drawing.Point(16, 218);
            this.lblTransferSize.Name = "lblTransferSize";
            this.lblTransferSize.Size = new System.Drawing.Size(96, 15);
            this.lblTransferSize.TabIndex = 2;
            this.lblTransferSize.Text = "転送サイズ：";
            // 
            // txtTransferSize
            // 
            this.txtTransferSize.Location = new System.Drawing.Point(136, 215);
            this.txtTransferSize.MaxLength = 4;
            this.txtTransferSize.Name = "txtTransferSize";
            this.txtTransferSize.Size = new System.Drawing.Size(70, 22);
            this.txtTransferSize.TabIndex = 3;
            // 
            // lblTransferSizeUnit
            // 
            this.lblTransferSizeUnit.AutoSize = true;
            this.lblTransferSizeUnit.Location = new System.Drawing.Point(212, 218);
            this.lblTransferSizeUnit.Name = "lblTransferSizeUnit";
            this.lblTransferSizeUnit.Size = new System.Drawing.Size(120, 15);
            this.lblTransferSizeUnit.TabIndex = 4;
            this.lblTransferSizeUnit.Text = "KB (512～2048)";
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(220, 256);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(120, 28);
            this.btnOK.TabIndex = 5;
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(346, 256);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(120, 28);
            this.btnCancel.TabIndex = 6;
            this.btnCancel.Text = "キャンセル";
            this.btnCancel.UseVisualStyleBackColor = true;
            // 
            // D00120
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(482, 296);
            this.Controls.Add(this.chkEnableProxy);
            this.Controls.Add(this.grpProxy);
            this.Controls.Add(this.lblTransferSize);
            this.Controls.Add(this.txtTransferSize);
            this.Controls.Add(this.lblTransferSizeUnit);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.btnCancel);
            this.Name = "D00120";
            this.Text = "ネットワーク設定";
            this.Load += new System.EventHandler(this.D00120_Load);
            this.grpProxy.ResumeLayout(false);
            this.grpProxy.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.CheckBox chkEnableProxy;
        private System.Windows.Forms.GroupBox grpProxy;
        private System.Windows.Forms.Label lblServerName;
        private System.Windows.Forms.TextBox txtServerName;
        private System.Windows.Forms.Label lblPortNo;
        private TatsuzinClient.Common.Forms.TccomNumberTextBox txtPortNo;
        private System.Windows.Forms.Label lblUserID;
        private System.Windows.Forms.TextBox txtUserID;
        private System.Windows.Forms.Label lblPassword;
        private System.Windows.Forms.TextBox txtPassword;
        private System.Windows.Forms.Label lblTransferSize;
        private TatsuzinClient.Common.Forms.TccomNumberTextBox txtTransferSize;
        private System.Windows.Forms.Label lblTransferSizeUnit;
        private System.Windows.Forms.Button btnOK;
        private System.Windows.Forms.Button btnCancel;
    }
}
