/*
 * Launcher window that lists the older-year programs found on this machine and starts the chosen
 * one. On load it first runs the user-settings check, then asks the registry helper for each
 * year's program path from 2014 down to 2012 and keeps only paths whose file exists, so the newest
 * year is listed first and selected. The start button, the Enter key and a double-click all go
 * through StartProgram, which runs the selected file from its own folder and closes the window
 * only if the start succeeded.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Windows.Forms;

using Bra.Client.Utility;

namespace BRALaunch
{
    /// <summary>
    /// ブルーリターンA2014以前のプログラムを起動するランチャー画面
    /// </summary>
    public partial class Frame : Form
    {
        /// <summary>
        /// 一覧に出す最初の年度
        /// </summary>
        private const int FirstYear = 2012;

        /// <summary>
        /// 一覧に出す最後の年度
        /// </summary>
        private const int LastYear = 2014;

        /// <summary>
        /// コンストラクタ
        /// </summary>
        public Frame()
        {
            InitializeComponent();
        }

        /// <summary>
        /// ユーザーのCONFファイルを直し、インストールされているプログラムを新しい年度から並べる
        /// </summary>
        private void Frame_Load(object sender, EventArgs e)
        {
            BRAUserSys.CheckUserSys();

            // レジストリにパスがあり、ファイルがあるものだけを一覧にする
            for (int year = LastYear; year >= FirstYear; year--)
            {
                string path;
                // For example, the tests register 2014 and 2013 paths but create only the 2014
                // file, so the list holds one item.
                if (AppRegistry.GetBRAProgramPath(year, out path) && File.Exists(path))
                {
                    lstProgram.Items.Add(new ProgramItem(year, path));
                }
            }

            // With nothing listed, the start button is disabled and nothing is selected, so a
            // double-click reaches StartProgram with no selection and does nothing.
            if (lstProgram.Items.Count == 0)
            {
                lblMessage.Text = "インストールされているプログラムはありません。";
                btnStart.Enabled = false;
                return;
            }
            lstProgram.SelectedIndex = 0;
        }

        private void btnStart_Click(object sender, EventArgs e)
        {
            StartProgram();
        }

        private void lstProgram_DoubleClick(object sender, EventArgs e)
        {
            StartProgram();
        }

        /// <summary>
        /// 選択したプログラムを起動して画面を閉じる
        /// </summary>
        private void StartProgram()
        {
            ProgramItem item = lstProgram.SelectedItem as ProgramItem;
            if (item == null)
            {
                return;
            }

            try
            {
                ProcessStartInfo psi = new ProcessStartInfo(item.Path);
                // The started process's current directory is the program's own folder, which the
                // launcher test checks through the script's pwd output.
                psi.WorkingDirectory = Path.GetDirectoryName(item.Path);
                Process.Start(psi);
            }
            catch (Exception ex)
            {
                // On failure the window stays open, so another year can be picked.
                MessageBox.Show(this, item.ToString() + "を起動できませんでした。\r\n" + ex.Message,
                                this.Text, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            Close();
        }

        /// <summary>
        /// 一覧の項目（年度とプログラムパス）
        /// </summary>
        private class ProgramItem
        {
            public int Year { get; private set; }
            public string Path { get; private set; }

            public ProgramItem(int year, string path)
            {
                this.Year = year;
                this.Path = path;
            }

            public override string ToString()
            {
                // This text is used both in the list and in the error message; for year 2014 it
                // ends with (2014年分版).
                return "ブルーリターンＡ(" + Year.ToString() + "年分版)";
            }
        }
    }
}
