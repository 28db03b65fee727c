using System.Windows.Forms;
namespace Bra.Client.App.StartMenu.Forms
{
    partial class D00110
    {
        /// <summary>
        /// 必要なデザイナ変数です。
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 使用中のリソースをすべてクリーンアップします。
        /// </summary>
        /// <param name="disposing">マネージアンマネージ リソースを破棄する場合は、true。</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows フォーム デザイナで生成されたコード

        /// <summary>
        /// デザイナ サポートに必要なメソッドです。
        /// このメソッドの内容をコード エディタで変更しないでください。
        /// </summary>
        private void InitializeComponent()
        {
            this.btnCancel = new System.Windows.Forms.Button();
            this.btnOK = new System.Windows.Forms.Button();
            this.picFax = new System.Windows.Forms.PictureBox();
            this.picEmail3 = new System.Windows.Forms.PictureBox();
            this.picEmail2 = new System.Windows.Forms.PictureBox();
            this.picEmail1 = new System.Windows.Forms.PictureBox();
            this.txtFax3 = new TatsuzinClient.Common.Forms.TccomNumberTextBox();
            this.txtFax2 = new TatsuzinClient.Common.Forms.TccomNumberTextBox();
            this.txtFax1 = new TatsuzinClient.Common.Forms.TccomNumberTextBox();
            this.txtEmail3 = new System.Windows.Forms.TextBox();
            this.lblFaxSep2 = new System.Windows.Forms.Label();
            this.lblFaxSep1 = new System.Windows.Forms.Label();
            this.lblFax = new System.Windows.Forms.Label();
            this.lblEmail3 = new System.Windows.Forms.Label();
            this.txtEmail2 = new System.Windows.Forms.TextBox();
            this.lblEmail2 = new System.Windows.Forms.Label();
            this.txtEmail1 = new System.Windows.Forms.TextBox();
            this.lblEmail1 = new System.Windows.Forms.Label();
            this.rdoFAX = new System.Windows.Forms.RadioButton();
            this.rdoEmail = new System.Windows.Forms.RadioButton();
            this.label2 = new System.Windows.Forms.Label();
            this.rdoUnnecessary = new System.Windows.Forms.RadioButton();
            this.lblMessage = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.lblAdditionalMessage = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.picFax)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picEmail3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picEmail2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picEmail1)).BeginInit();
            this.SuspendLayout();
            // 
            // btnCancel
            // 
            this.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(462, 312);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(120, 28);
            this.btnCancel.TabIndex = 21;
            this.btnCancel.Text = "キャンセル";
            this.btnCancel.UseVisualStyleBackColor = true;
            // 
            // btnOK
            // 
            this.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.btnOK.Location = new System.Drawing.Point(336, 312);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(120, 28);
            this.btnOK.TabIndex = 20;
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // picFax
            // 
            this.picFax.Location = new System.Drawing.Point(119, 225);
            this.picFax.Name = "picFax";
            this.picFax.Size = new System.Drawing.Size(16, 16);
            this.picFax.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.picFax.TabIndex = 8;
            this.picFax.TabStop = false;
            // 
            // picEmail3
            // 
            this.picEmail3.Location = new System.Drawing.Point(119, 191);
            this.picEmail3.Name = "picEmail3";
            this.picEmail3.Size = new System.Drawing.Size(16, 16);
            this.picEmail3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.picEmail3.TabIndex = 7;
            this.picEmail3.TabStop = false;
            // 
            // picEmail2
            // 
            this.picEmail2.Location = new System.Drawing.Point(119, 157);
            this.picEmail2.Name = "picEmail2";
            this.picEmail2.Size = new System.Drawing.Size(16, 16);
            this.picEmail2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.picEmail2.TabIndex = 6;
            this.picEmail2.TabStop = false;
            // 
            // picEmail1
            // 
            this.picEmail1.Location = new System.Drawing.Point(119, 123);
            this.picEmail1.Name = "picEmail1";
            this.picEmail1.Size = new System.Drawing.Size(16, 16);
            this.picEmail1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.picEmail1.TabIndex = 5;
            this.picEmail1.TabStop = false;
            // 
            // txtFax3
            // 
            this.txtFax3.Location = new System.Drawing.Point(321, 222);
            this.txtFax3.MaxLength = 4;
            this.txtFax3.Name = "txtFax3";
            this.txtFax3.Size = new System.Drawing.Size(44, 22);
            this.txtFax3.TabIndex = 18;
            // 
            // txtFax2
            // 
            this.txtFax2.Location = new System.Drawing.Point(237, 222);
            this.txtFax2.MaxLength = 4;
            this.txtFax2.Name = "txtFax2";
            this.txtFax2.Size = new System.Drawing.Size(44, 22);
            this.txtFax2.TabIndex = 16;
            // 
            // txtFax1
            // 
            this.txtFax1.Location = new System.Drawing.Point(139, 222);
            this.txtFax1.MaxLength = 6;
            this.txtFax1.Name = "txtFax1";
            this.txtFax1.Size = new System.Drawing.Size(60, 22);
            this.txtFax1.TabIndex = 14;
            // 
            // txtEmail3
            // 
            this.txtEmail3.Location = new System.Drawing.Point(139, 188);
            this.txtEmail3.MaxLength = 256;
            this.txtEmail3.Name = "txtEmail3";
            this.txtEmail3.Size = new System.Drawing.Size(410, 22);
            this.txtEmail3.TabIndex = 12;
            // 
            // lblFaxSep2
            // 
            this.lblFaxSep2.AutoSize = true;
            this.lblFaxSep2.Location = new System.Drawing.Point(291, 225);
            this.lblFaxSep2.Name = "lblFaxSep2";
            this.lblFaxSep2.Size = new System.Drawing.Size(22, 15);
            this.lblFaxSep2.TabIndex = 17;
            this.lblFaxSep2.Text = "－";
            // 
            // lblFaxSep1
            // 
            this.lblFaxSep1.AutoSize = true;
            this.lblFaxSep1.Location = new System.Drawing.Point(207, 225);
            this.lblFaxSep1.Name = "lblFaxSep1";
            this.lblFaxSep1.Size = new System.Drawing.Size(22, 15);
            this.lblFaxSep1.TabIndex = 15;
            this.lblFaxSep1.Text = "－";
            // 
            // lblFax
            // 
            this.lblFax.AutoSize = true;
            this.lblFax.Location = new System.Drawing.Point(21, 225);
            this.lblFax.Name = "lblFax";
            this.lblFax.Size = new System.Drawing.Size(101, 15);
            this.lblFax.TabIndex = 13;
            this.lblFax.Text = "F　　 A　　 X  ：";
            // 
            // lblEmail3
            // 
            this.lblEmail3.AutoSize = true;
            this.lblEmail3.Location = new System.Drawing.Point(22, 191);
            this.lblEmail3.Name = "lblEmail3";
            this.lblEmail3.Size = new System.Drawing.Size(100, 15);
            this.lblEmail3.TabIndex = 11;
            this.lblEmail3.Text = "e - M a i l ③：";
            // 
            // txtEmail2
            // 
            this.txtEmail2.Location = new System.Drawing.Point(139, 154);
            this.txtEmail2.MaxLength = 256;
            this.txtEmail2.Name = "txtEmail2";
            this.txtEmail2.Size = new System.Drawing.Size(410, 22);
            this.txtEmail2.TabIndex = 10;
            // 
            // lblEmail2
            // 
            this.lblEmail2.AutoSize = true;
            this.lblEmail2.Location = new System.Drawing.Point(22, 157);
            this.lblEmail2.Name = "lblEmail2";
            this.lblEmail2.Size = new System.Drawing.Size(100, 15);
            this.lblEmail2.TabIndex = 9;
            this.lblEmail2.Text = "e - M a i l ②：";
            // 
            // txtEmail1
            // 
            this.txtEmail1.Location = new System.Drawing.Point(139, 120);
            this.txtEmail1.MaxLength = 256;
            this.txtEmail1.Name = "txtEmail1";
            this.txtEmail1.Size = new System.Drawing.Size(410, 22);
            this.txtEmail1.TabIndex = 8;
            // 
            // lblEmail1
            // 
            this.lblEmail1.AutoSize = true;
            this.lblEmail1.Location = new System.Drawing.Point(22, 123);
            this.lblEmail1.Name = "lblEmail1";
            this.lblEmail1.Size = new System.Drawing.Size(100, 15);
            this.lblEmail1.TabIndex = 7;
            this.lblEmail1.Text = "e - M a i l ①：";
            // 
            // rdoFAX
            // 
            this.rdoFAX.AutoSize = true;
            this.rdoFAX.Location = new System.Drawing.Point(212, 89);
            this.rdoFAX.Name = "rdoFAX";
            this.rdoFAX.Size = new System.Drawing.Size(51, 19);
            this.rdoFAX.TabIndex = 5;
            this.rdoFAX.TabStop = true;
            this.rdoFAX.Text = "FAX";
            this.rdoFAX.UseVisualStyleBackColor = true;
            this.rdoFAX.CheckedChanged += new System.EventHandler(this.rdoEmailFax_CheckedChanged);
            // 
            // rdoEmail
            // 
            this.rdoEmail.AutoSize = true;
            this.rdoEmail.Location = new System.Drawing.Point(139, 89);
            this.rdoEmail.Name = "rdoEmail";
            this.rdoEmail.Size = new System.Drawing.Size(65, 19);
            this.rdoEmail.TabIndex = 4;
            this.rdoEmail.TabStop = true;
            this.rdoEmail.Text = "e-Mail";
            this.rdoEmail.UseVisualStyleBackColor = true;
            this.rdoEmail.CheckedChanged += new System.EventHandler(this.rdoEmailFax_CheckedChanged);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(13, 9);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(266, 15);
            this.label2.TabIndex = 0;
            this.label2.Text = "お知らせの受け取り方法を選択してください。";
            // 
            // rdoUnnecessary
            // 
            this.rdoUnnecessary.AutoSize = true;
            this.rdoUnnecessary.Location = new System.Drawing.Point(271, 89);
            this.rdoUnnecessary.Name = "rdoUnnecessary";
            this.rdoUnnecessary.Size = new System.Drawing.Size(94, 19);
            this.rdoUnnecessary.TabIndex = 6;
            this.rdoUnnecessary.TabStop = true;
            this.rdoUnnecessary.Text = "受取り不要";
            this.rdoUnnecessary.UseVisualStyleBackColor = true;
            this.rdoUnnecessary.CheckedChanged += new System.EventHandler(this.rdoEmailFax_CheckedChanged);
            // 
            // lblMessage
            // 
            this.lblMessage.AutoSize = true;
            this.lblMessage.Location = new System.Drawing.Point(41, 39);
            this.lblMessage.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblMessage.Name = "lblMessage";
            this.lblMessage.Size = new System.Drawing.Size(478, 30);
            this.lblMessage.TabIndex = 2;
            this.lblMessage.Text = "[受取り不要]を選んだ場合、お知らせはBRAスタートメニューのお知らせ欄からのみ\r\n確認いただけます。";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(26, 39);
            this.label3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(22, 15);
            this.label3.TabIndex = 1;
            this.label3.Text = "※";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(21, 91);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(101, 15);
            this.label1.TabIndex = 3;
            this.label1.Text = "受け取り方法 ：";
            // 
            // lblAdditionalMessage
            // 
            this.lblAdditionalMessage.Location = new System.Drawing.Point(13, 265);
            this.lblAdditionalMessage.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblAdditionalMessage.Name = "lblAdditionalMessage";
            this.lblAdditionalMessage.Size = new System.Drawing.Size(536, 30);
            this.lblAdditionalMessage.TabIndex = 19;
            this.lblAdditionalMessage.Text = "[追加情報]";
            // 
            // D00110
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(594, 352);
            this.Controls.Add(this.lblAdditionalMessage);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.lblMessage);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.rdoUnnecessary);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.picFax);
            this.Controls.Add(this.picEmail3);
            this.Controls.Add(this.picEmail2);
            this.Controls.Add(this.picEmail1);
            this.Controls.Add(this.txtFax3);
            this.Controls.Add(this.txtFax2);
            this.Controls.Add(this.txtFax1);
            this.Controls.Add(this.txtEmail3);
            this.Controls.Add(this.lblFaxSep2);
            this.Controls.Add(this.lblFaxSep1);
            this.Controls.Add(this.lblFax);
            this.Controls.Add(this.lblEmail3);
            this.Controls.Add(this.txtEmail2);
            this.Controls.Add(this.lblEmail2);
            this.Controls.Add(this.txtEmail1);
            this.Controls.Add(this.lblEmail1);
            this.Controls.Add(this.rdoFAX);
            this.Controls.Add(this.rdoEmail);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "D00110";
            this.Text = "お知らせ設定";
            this.Load += new System.EventHandler(this.D00110_Load);
            ((System.ComponentModel.ISupportInitialize)(this.picFax)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picEmail3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picEmail2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picEmail1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private Button btnCancel;
        private Button btnOK;
        private TatsuzinClient.Common.Forms.TccomNumberTextBox txtFax3;
        private TatsuzinClient.Common.Forms.TccomNumberTextBox txtFax2;
        private TatsuzinClient.Common.Forms.TccomNumberTextBox txtFax1;
        private TextBox txtEmail3;
        private Label lblFaxSep2;
        private Label lblFaxSep1;
        private Label lblFax;
        private Label lblEmail3;
        private TextBox txtEmail2;
        private Label lblEmail2;
        private TextBox txtEmail1;
        private Label lblEmail1;
        private RadioButton rdoFAX;
        private RadioButton rdoEmail;
        private PictureBox picEmail1;
        private PictureBox picEmail3;
        private PictureBox picEmail2;
        private PictureBox picFax;
        private Label label2;
        private RadioButton rdoUnnecessary;
        private Label lblMessage;
        private Label label3;
        private Label label1;
        private Label lblAdditionalMessage;
    }
}
