/*
 * Keeps an icon in the notification area and checks for updates on a timer, showing a balloon when
 * one exists. The timer first fires one second after start; each tick stops it, runs the check,
 * then restarts it with a one-hour interval. Double-clicking the icon, clicking the balloon and
 * the Open menu item all open the start menu, while Exit hides the icon and ends the message loop.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Bra.Client.Utility;

namespace BRALaunch
{
    /// <summary>
    /// 通知領域に常駐し、アップデートの有無を知らせる
    /// </summary>
    public class TaskTray : ApplicationContext
    {
        /// <summary>
        /// 起動してから最初に確認するまでの間隔（ミリ秒）
        /// </summary>
        private const int FirstCheckInterval = 1000;

        /// <summary>
        /// アップデート確認の間隔（ミリ秒）
        /// </summary>
        private const int CheckInterval = 60 * 60 * 1000;

        private IContainer components;
        private NotifyIcon notifyIcon;
        private ContextMenuStrip menuTray;
        private ToolStripMenuItem mnuOpen;
        private ToolStripMenuItem mnuExit;
        private Timer checkTimer;

        /// <summary>
        /// コンストラクタ
        /// </summary>
        public TaskTray()
        {
            InitializeComponent();
            notifyIcon.Visible = true;
            checkTimer.Start();
        }

        private void InitializeComponent()
        {
            this.components = new Container();
            this.notifyIcon = new NotifyIcon(this.components);
            this.menuTray = new ContextMenuStrip(this.components);
            this.mnuOpen = new ToolStripMenuItem();
            this.mnuExit = new ToolStripMenuItem();
            this.checkTimer = new Timer(this.components);
            // 
            // mnuOpen
            // 
            this.mnuOpen.Name = "mnuOpen";
            this.mnuOpen.Text = "BRAスタートメニューを開く";
            this.mnuOpen.Click += new EventHandler(this.mnuOpen_Click);
            // 
            // mnuExit
            // 
            this.mnuExit.Name = "mnuExit";
            this.mnuExit.Text = "終了";
            this.mnuExit.Click += new EventHandler(this.mnuExit_Click);
            // 
            // menuTray
            // 
            this.menuTray.Items.AddRange(new ToolStripItem[] { this.mnuOpen, this.mnuExit });
            this.menuTray.Name = "menuTray";
            // 
            // notifyIcon
            // 
            this.notifyIcon.ContextMenuStrip = this.menuTray;
            this.notifyIcon.Icon = SystemIcons.Application;
            this.notifyIcon.Text = "ブルーリターンA";
            this.notifyIcon.DoubleClick += new EventHandler(this.mnuOpen_Click);
            this.notifyIcon.BalloonTipClicked += new EventHandler(this.mnuOpen_Click);
            // 
            // checkTimer
            // 
            this.checkTimer.Interval = FirstCheckInterval;
            this.checkTimer.Tick += new EventHandler(this.checkTimer_Tick);
        }

        /// <summary>
        /// アップデートを確認し、あれば吹き出しで知らせる
        /// </summary>
        private void checkTimer_Tick(object sender, EventArgs e)
        {
            // The timer stays off while the check runs and is restarted afterwards; after the
            // first tick the interval becomes 60*60*1000 = 3,600,000 ms.
            checkTimer.Stop();
            if (new UpdateChecker().ExistUpdateModule())
            {
                notifyIcon.BalloonTipTitle = "ブルーリターンA";
                notifyIcon.BalloonTipText = "新しいプログラムが公開されています。\r\nBRAスタートメニューからアップデートしてください。";
                notifyIcon.BalloonTipIcon = ToolTipIcon.Info;
                notifyIcon.ShowBalloonTip(10000);
            }
            checkTimer.Interval = CheckInterval;
            checkTimer.Start();
        }

        /// <summary>
        /// BRAスタートメニューを開く
        /// </summary>
        private void mnuOpen_Click(object sender, EventArgs e)
        {
            commonfunc.BRAStartMenuExec();
        }

        /// <summary>
        /// 終了
        /// </summary>
        private void mnuExit_Click(object sender, EventArgs e)
        {
            // Hiding the icon before ExitThread keeps it from remaining in the notification area
            // after the loop ends.
            notifyIcon.Visible = false;
            ExitThread();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                // This disposes the icon, the menu and the timer, all of which were created with
                // this container.
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
