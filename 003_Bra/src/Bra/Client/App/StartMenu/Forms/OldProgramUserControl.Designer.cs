namespace Bra.Client.App.StartMenu.Forms
{
    partial class OldProgramUserControl
    {
        /// <summary> 
        /// 必要なデザイナ変数です。
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// 使用中のリソースをすべてクリーンアップします。
        /// </summary>
        /// <param name="disposing">マネージ リソースが破棄される場合 true、破棄されない場合は false です。</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region コンポーネント デザイナで生成されたコード

        /// <summary> 
        /// デザイナ サポートに必要なメソッドです。このメソッドの内容を 
        /// コード エディタで変更しないでください。
        /// </summary>
        private void InitializeComponent()
        {
            this.lblProgramName = new System.Windows.Forms.Label();
            this.picProgramIcon = new System.Windows.Forms.PictureBox();
            this.picItemBackground = new System.Windows.Forms.PictureBox();
            ((System.ComponentModel.ISupportInitialize)(this.picProgramIcon)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picItemBackground)).BeginInit();
            this.picItemBackground.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblProgramName
            // 
            this.lblProgramName.AutoSize = true;
            this.lblProgramName.BackColor = System.Drawing.Color.Transparent;
            this.lblProgramName.ForeColor = System.Drawing.Color.Black;
            this.lblProgramName.Location = new System.Drawing.Point(28, 8);
            this.lblProgramName.Name = "lblProgramName";
            this.lblProgramName.Size = new System.Drawing.Size(182, 15);
            this.lblProgramName.TabIndex = 2;
            this.lblProgramName.Text = "ブルーリターンＡ(2099年分版)";
            this.lblProgramName.Click += new System.EventHandler(this.lblProgramName_Click);
            // 
            // picProgramIcon
            // 
            this.picProgramIcon.Image = global::Bra.Client.App.StartMenu.Properties.Resources.install;
            this.picProgramIcon.Location = new System.Drawing.Point(8, 8);
            this.picProgramIcon.Name = "picProgramIcon";
            this.picProgramIcon.Size = new System.Drawing.Size(16, 16);
            this.picProgramIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.picProgramIcon.TabIndex = 3;
            this.picProgramIcon.TabStop = false;
            this.picProgramIcon.Click += new System.EventHandler(this.picProgramIcon_Click);
            // 
            // picItemBackground
            // 
            this.picItemBackground.BackColor = System.Drawing.Color.Transparent;
            this.picItemBackground.Controls.Add(this.lblProgramName);
            this.picItemBackground.Controls.Add(this.picProgramIcon);
            this.picItemBackground.Dock = System.Windows.Forms.DockStyle.Fill;
            this.picItemBackground.Image = global::Bra.Client.App.StartMenu.Properties.Resources.Itembg;
            this.picItemBackground.Location = new System.Drawing.Point(0, 0);
            this.picItemBackground.Margin = new System.Windows.Forms.Padding(0);
            this.picItemBackground.Name = "picItemBackground";
            this.picItemBackground.Size = new System.Drawing.Size(400, 32);
            this.picItemBackground.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.picItemBackground.TabIndex = 4;
            this.picItemBackground.TabStop = false;
            this.picItemBackground.Click += new System.EventHandler(this.picItemBackground_Click);
            // 
            // OldProgramUserControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.BackColor = System.Drawing.Color.Transparent;
            this.Controls.Add(this.picItemBackground);
            this.Font = new System.Drawing.Font("MS UI Gothic", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.MinimumSize = new System.Drawing.Size(0, 32);
            this.Name = "OldProgramUserControl";
            this.Size = new System.Drawing.Size(400, 32);
            ((System.ComponentModel.ISupportInitialize)(this.picProgramIcon)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picItemBackground)).EndInit();
            this.picItemBackground.ResumeLayout(false);
            this.picItemBackground.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.Label lblProgramName;
        private System.Windows.Forms.PictureBox picProgramIcon;
        private System.Windows.Forms.PictureBox picItemBackground;

    }
}
