/*
 * Base form that opens centered on screen by default and runs its designer setup in the
 * constructor.
 */
using System.ComponentModel;
using System.Windows.Forms;

namespace Bra.Client.App.StartMenu.Forms
{
    /// <summary>
    /// トップレベルフォームの基本クラス
    /// </summary>
    public partial class TopLevelForm : Form
    {
        /// <summary>
        /// フォームの表示位置を取得または設定します。
        /// </summary>
        [DefaultValue(FormStartPosition.CenterScreen)]
        public new FormStartPosition StartPosition
        {
            // The DefaultValue attribute marks CenterScreen as the designer's default for this
            // property, matching the value InitializeComponent sets.
            get { return base.StartPosition; }
            set { base.StartPosition = value; }
        }
        
        /// <summary>
        /// コンストラクタ
        /// </summary>
        public TopLevelForm()
        {
            // デザイナで生成されたコードを実行
            InitializeComponent();
        }
    }
}
