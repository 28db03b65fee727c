// Stand-in for TatsuzinClient.Common.Forms.TccomNumberTextBox (the maker's support library, not
// to be had): a text box that takes digits only.
using System.Windows.Forms;

namespace TatsuzinClient.Common.Forms
{
    /// <summary>
    /// 数字のみ入力できるテキストボックス
    /// </summary>
    public class TccomNumberTextBox : TextBox
    {
        public TccomNumberTextBox()
        {
            this.ImeMode = ImeMode.Disable;
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            // 数字と制御文字（BackSpace等）以外は受け付けない
            if (!char.IsControl(e.KeyChar) && (e.KeyChar < '0' || '9' < e.KeyChar))
            {
                e.Handled = true;
            }
            base.OnKeyPress(e);
        }

        protected override void OnTextChanged(System.EventArgs e)
        {
            // 貼り付け等で入った数字以外の文字を取り除く
            string digits = string.Empty;
            foreach (char c in this.Text)
            {
                if ('0' <= c && c <= '9') digits += c;
            }
            if (digits != this.Text)
            {
                this.Text = digits;
                this.SelectionStart = digits.Length;
                return;
            }
            base.OnTextChanged(e);
        }
    }
}
