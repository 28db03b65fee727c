using System.Windows.Forms;

namespace Bra.Client.App.StartMenu.Forms
{
    /// <summary>
    /// ダイアログの基本クラス
    /// </summary>
    public partial class Dialog : Form
    {
        /// <summary>
        /// コンストラクタ
        /// </summary>
        public Dialog()
        {
            // デザイナで生成されたコードを実行
            InitializeComponent();
        }
    }
}
