namespace Bra.Client.App.StartMenu.Forms
{
    partial class D00010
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
            this.components = new System.ComponentModel.Container();
            this.lblTitle = new System.Windows.Forms.Label();
            this.btnSetting = new System.Windows.Forms.Button();
            this.cmsSetting = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.mnuLicenseSetting = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuNoticeSetting = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuNetworkSetting = new System.Windows.Forms.ToolStripMenuItem();
            this.tabMain = new System.Windows.Forms.TabControl();
            this.tabLaunch = new System.Windows.Forms.TabPage();
            this.flpLaunch = new System.Windows.Forms.FlowLayoutPanel();
            this.tabExec = new System.Windows.Forms.TabPage();
            this.lvwExec = new System.Windows.Forms.ListView();
            this.colProgramName = new System.Windows.Forms.ColumnHeader();
            this.colVersion = new System.Windows.Forms.ColumnHeader();
            this.btnExec = new System.Windows.Forms.Button();
            this.grpNews = new System.Windows.Forms.GroupBox();
            this.wbNews = new Bra.Client.App.StartMenu.Forms.NewsWebBrowser();
            this.btnSupportTool = new System.Windows.Forms.Button();
            this.btnLauncher = new System.Windows.Forms.Button();
            this.cmsSetting.SuspendLayout();
            this.tabMain.SuspendLayout();
            this.tabLaunch.SuspendLayout();
            this.tabExec.SuspendLayout();
            this.grpNews.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblTitle
            // 
            this.lblTitle.AutoSize = true;
            this.lblTitle.Font = new System.Drawing.Font("MS UI Gothic", 15.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.lblTitle.ForeColor = System.Drawing.Color.RoyalBlue;
            this.lblTitle.Location = new System.Drawing.Point(12, 14);
            this.lblTitle.Name = "lblTitle";
            this.lblTitle.Size = new System.Drawing.Size(210, 21);
            this.lblTitle.TabIndex = 0;
            this.lblTitle.Text = "BRAスタートメニュー";
            // 
            // btnSetting
            // 
            this.btnSetting.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnSetting.Location = new System.Drawing.Point(828, 10);
            this.btnSetting.Name = "btnSetting";
            this.btnSetting.Size = new System.Drawing.Size(120, 30);
            this.btnSetting.TabIndex = 1;
            this.btnSetting.Text = "設定 ▼";
            this.btnSetting.UseVisualStyleBackColor = true;
            this.btnSetting.Click += new System.EventHandler(this.btnSetting_Click);
            // 
            // cmsSetting
            // 
            this.cmsSetting.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.mnuLicenseSetting,
            this.mnuNoticeSetting,
            this.mnuNetworkSetting});
            this.cmsSetting.Name = "cmsSetting";
            this.cmsSetting.Size = new System.Drawing.Size(181, 70);
            // 
            // mnuLicenseSetting
            // 
            this.mnuLicenseSetting.Name = "mnuLicenseSetting";
            this.mnuLicenseSetting.Size = new System.Drawing.Size(180, 22);
            this.mnuLicenseSetting.Text = "BRAライセンス設定";
            this.mnuLicenseSetting.Click += new System.EventHandler(this.mnuLicenseSetting_Click);
            // 
            // mnuNoticeSetting
            // 
            this.mnuNoticeSetting.Name = "mnuNoticeSetting";
            this.mnuNoticeSetting.Size = new System.Drawing.Size(180, 22);
            this.mnuNoticeSetting.Text = "お知らせ設定";
            this.mnuNoticeSetting.Click += new System.EventHandler(this.mnuNoticeSetting_Click);
            // 
            // mnuNetworkSetting
            // 
            this.mnuNetworkSetting.Name = "mnuNetworkSetting";
            this.mnuNetworkSetting.Size = new System.Drawing.Size(180, 22);
            this.mnuNetworkSetting.Text = "ネットワーク設定";
            this.mnuNetworkSetting.Click += new System.EventHandler(this.mnuNetworkSetting_Click);
            // 
            // tabMain
            // 
            this.tabMain.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left)));
            this.tabMain.Controls.Add(this.tabLaunch);
            this.tabMain.Controls.Add(this.tabExec);
            this.tabMain.Location = new System.Drawing.Point(12, 52);
            this.tabMain.Name = "tabMain";
            this.tabMain.SelectedIndex = 0;
            this.tabMain.Size = new System.Drawing.Size(440, 476);
            this.tabMain.TabIndex = 2;
            // 
            // tabLaunch
            // 
            this.tabLaunch.Controls.Add(this.flpLaunch);
            this.tabLaunch.Location = new System.Drawing.Point(4, 25);
            this.tabLaunch.Name = "tabLaunch";
            this.tabLaunch.Padding = new System.Windows.Forms.Padding(3);
            this.tabLaunch.Size = new System.Drawing.Size(432, 447);
            this.tabLaunch.TabIndex = 0;
            this.tabLaunch.Text = "起動";
            this.tabLaunch.UseVisualStyleBackColor = true;
            // 
            // flpLaunch
            // 
            this.flpLaunch.AutoScroll = true;
            this.flpLaunch.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flpLaunch.FlowDirection = System.Windows.Forms.FlowDirection.TopDown;
            this.flpLaunch.Location = new System.Drawing.Point(3, 3);
            this.flpLaunch.Name = "flpLaunch";
            this.flpLaunch.Padding = new System.Windows.Forms.Padding(4);
            this.flpLaunch.Size = new System.Drawing.Size(426, 441);
            this.flpLaunch.TabIndex = 0;
            this.flpLaunch.WrapContents = false;
            // 
            // tabExec
            // 
            this.tabExec.Controls.Add(this.lvwExec);
            this.tabExec.Controls.Add(this.btnExec);
            this.tabExec.Location = new System.Drawing.Point(4, 25);
            this.tabExec.Name = "tabExec";
            this.tabExec.Padding = new System.Windows.Forms.Padding(3);
            this.tabExec.Size = new System.Drawing.Size(432, 447);
            this.tabExec.TabIndex = 1;
            this.tabExec.Text = "インストール";
            this.tabExec.UseVisualStyleBackColor = true;
            // 
            // lvwExec
            // 
            this.lvwExec.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.lvwExec.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.colProgramName,
            this.colVersion});
            this.lvwExec.FullRowSelect = true;
            this.lvwExec.HideSelection = false;
            this.lvwExec.Location = new System.Drawing.Point(6, 6);
            this.lvwExec.MultiSelect = false;
            this.lvwExec.Name = "lvwExec";
            this.lvwExec.Size = new System.Drawing.Size(420, 396);
            this.lvwExec.TabIndex = 0;
            this.lvwExec.UseCompatibleStateImageBehavior = false;
            this.lvwExec.View = System.Windows.Forms.View.Details;
            this.lvwExec.DoubleClick += new System.EventHandler(this.btnExec_Click);
            // 
            // colProgramName
            // 
            this.colProgramName.Text = "プログラム名";
            this.colProgramName.Width = 300;
            // 
            // colVersion
            // 
            this.colVersion.Text = "バージョン";
            this.colVersion.Width = 100;
            // 
            // btnExec
            // 
            this.btnExec.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnExec.Location = new System.Drawing.Point(306, 410);
            this.btnExec.Name = "btnExec";
            this.btnExec.Size = new System.Drawing.Size(120, 30);
            this.btnExec.TabIndex = 1;
            this.btnExec.Text = "インストール";
            this.btnExec.UseVisualStyleBackColor = true;
            this.btnExec.Click += new System.EventHandler(this.btnExec_Click);
            // 
            // grpNews
            // 
            this.grpNews.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.grpNews.Controls.Add(this.wbNews);
            this.grpNews.Location = new System.Drawing.Point(464, 52);
            this.grpNews.Name = "grpNews";
            this.grpNews.Size = new System.Drawing.Size(484, 476);
            this.grpNews.TabIndex = 3;
            this.grpNews.TabStop = false;
            this.grpNews.Text = "お知らせ";
            // 
            // wbNews
            // 
            this.wbNews.Dock = System.Windows.Forms.DockStyle.Fill;
            this.wbNews.Location = new System.Drawing.Point(3, 18);
            this.wbNews.MinimumSize = new System.Drawing.Size(20, 20);
            this.wbNews.Name = "wbNews";
            this.wbNews.Size = new System.Drawing.Size(478, 455);
            this.wbNews.TabIndex = 0;
            // 
            // btnSupportTool
            // 
            this.btnSupportTool.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.btnSupportTool.Location = new System.Drawing.Point(12, 540);
            this.btnSupportTool.Name = "btnSupportTool";
            this.btnSupportTool.Size = new System.Drawing.Size(160, 32);
            this.btnSupportTool.TabIndex = 4;
            this.btnSupportTool.Text = "サポートツール";
            this.btnSupportTool.UseVisualStyleBackColor = true;
            this.btnSupportTool.Click += new System.EventHandler(this.btnSupportTool_Click);
            // 
            // btnLauncher
            // 
            this.btnLauncher.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.btnLauncher.Location = new System.Drawing.Point(180, 540);
            this.btnLauncher.Name = "btnLauncher";
            this.btnLauncher.Size = new System.Drawing.Size(240, 32);
            this.btnLauncher.TabIndex = 5;
            this.btnLauncher.Text = "ブルーリターンA2014以前";
            this.btnLauncher.UseVisualStyleBackColor = true;
            this.btnLauncher.Click += new System.EventHandler(this.btnLauncher_Click);
            // 
            // D00010
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.ClientSize = new System.Drawing.Size(960, 584);
            this.Controls.Add(this.lblTitle);
            this.Controls.Add(this.btnSetting);
            this.Controls.Add(this.tabMain);
            this.Controls.Add(this.grpNews);
            this.Controls.Add(this.btnSupportTool);
            this.Controls.Add(this.btnLauncher);
            this.MinimumSize = new System.Drawing.Size(800, 500);
            this.Name = "D00010";
            this.Text = "BRAスタートメニュー";
            this.Load += new System.EventHandler(this.D00010_Load);
            this.Shown += new System.EventHandler(this.D00010_Shown);
            this.cmsSetting.ResumeLayout(false);
            this.tabMain.ResumeLayout(false);
            this.tabLaunch.ResumeLayout(false);
            this.tabExec.ResumeLayout(false);
            this.grpNews.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Label lblTitle;
        private System.Windows.Forms.Button btnSetting;
        private System.Windows.Forms.ContextMenuStrip cmsSetting;
        private System.Windows.Forms.ToolStripMenuItem mnuLicenseSetting;
        private System.Windows.Forms.ToolStripMenuItem mnuNoticeSetting;
        private System.Windows.Forms.ToolStripMenuItem mnuNetworkSetting;
        private System.Windows.Forms.TabControl tabMain;
        private System.Windows.Forms.TabPage tabLaunch;
        private System.Windows.Forms.FlowLayoutPanel flpLaunch;
        private System.Windows.Forms.TabPage tabExec;
        private System.Windows.Forms.ListView lvwExec;
        private System.Windows.Forms.ColumnHeader colProgramName;
        private System.Windows.Forms.ColumnHeader colVersion;
        private System.Windows.Forms.Button btnExec;
        private System.Windows.Forms.GroupBox grpNews;
        private NewsWebBrowser wbNews;
        private System.Windows.Forms.Button btnSupportTool;
        private System.Windows.Forms.Button btnLauncher;
    }
}
