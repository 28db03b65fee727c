/*
 * Restricts a single-line text box to a grouped hexadecimal key, by default four groups of four
 * characters joined by a separator and shown in upper case. WndProc checks key, character, cut,
 * clear and paste messages before the base control handles them. It rejects characters that are
 * not allowed and takes over deletions that would touch a separator. After the base edit runs,
 * CustomString strips every separator, rebuilds the text with FormatString and puts the caret
 * back. FormatString splits Format on SeparatorChar, so the group boundaries in the pattern are
 * wherever that character appears.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.ComponentModel;

namespace Bra.Client.App.StartMenu.Forms
{
    /// <summary>
    /// Text holds the formatted key, and RawText holds the same characters with the separators
    /// removed.
    /// </summary>
    public class LicenseKeyTextBox : TextBox
    {
        // コントロール キーが押されている時に送られる。
        private const int WM_KEYDOWN = 0x100;
        // キーボード メッセージの一種で、WM_KEYDOWN または WM_SYSKEYDOWN メッセージの TranslateMessage 関数によって発行される。
        private const int WM_CHAR = 0x102;
        // ウィンドウ マネージャによって送られる。エディット コントロールに対する編集操作 (クリップボードに切り取る) を実行するように、このメッセージを送る事ができる。
        private const int WM_CUT = 0x300;
        // ウィンドウ マネージャによって送られる。エディット コントロールに対する編集操作 (クリップボードの内容を挿入する) を実行するように、このメッセージを送る事ができる。
        private const int WM_PASTE = 0x302;
        // ウィンドウ マネージャによって送られる。エディット コントロールに対する編集操作 (選択された文字を削除する) を実行するように、このメッセージを送る事ができる。
        private const int WM_CLEAR = 0x303;
        // BackSpace
        private const int VK_BACK = 0x08;
        // Delete
        private const int VK_DELETE = 0x2E;

        /// <summary>
        /// This one character both splits Format into groups and is inserted between the groups.
        /// </summary>
        private char separatorChar = '-';
        [Category("動作")]
        [Description("セパレータ文字を取得または設定します。")]
        [DefaultValue('-')]
        public char SeparatorChar
        {
            get
            {
                return this.separatorChar;
            }
            set
            {
                this.separatorChar = value;
                // Replace and Compare use this string copy elsewhere, so it is refreshed whenever
                // the character changes.
                this.separator = new string(value, 1);
            }
        }

        /// <summary>
        /// Each run of characters between separators sets one group width; only the run lengths
        /// matter, not the characters themselves.
        /// </summary>
        private string format = "****-****-****-****";
        [Category("動作")]
        [Description("書式を取得または設定します。")]
        [DefaultValue("****-****-****-****")]
        public string Format
        {
            get
            {
                return this.format;
            }
            set
            {
                this.format = value;
            }
        }

        /// <summary>
        /// Reading strips the separators and writing reformats, so assigning "ABCDEF" gives Text
        /// "ABCD-EF" with the default pattern.
        /// </summary>
        public string RawText
        {
            get
            {
                return this.Text.Replace(this.separator, string.Empty);
            }
            set
            {
                this.Text = this.FormatString(value);
            }
        }

        /// <summary>
        /// Holds the separator as a one-character string; it is set in the constructor and by
        /// SeparatorChar.
        /// </summary>
        private string separator;

        /// <summary>
        /// MaxLength and the separator string are taken from the field values at construction.
        /// The separator string is updated whenever SeparatorChar is set.
        /// </summary>
        public LicenseKeyTextBox()
            : base()
        {
            this.Multiline = false;
            this.CharacterCasing = CharacterCasing.Upper;
            // MaxLength is the full formatted length, 19 for the default pattern, so the base
            // control also refuses typing past a complete key.
            this.MaxLength = this.format.Length;
            this.separator = new string(this.separatorChar, 1);
        }

        protected override void WndProc(ref Message m)
        {
            // The selection length is saved before the base control edits the text, because
            // CustomString needs the value from before the edit to place the caret.
            int selLengthBakup = 0;

            switch(m.Msg)
            {
                // The WParam of WM_KEYDOWN is a virtual-key code, and VK_DELETE (0x2E) cast to
                // char equals '.', so the '.' test below catches the Delete key.
                case WM_KEYDOWN:
                    // キー押下処理
                    char keyChar = (char)m.WParam.ToInt32();
                    // セパレータ文字が入力された場合は削除を行う
                    if (keyChar == '.')
                    {
                        // 選択長が0かつキャレット位置にセパレータ文字が存在する場合は削除を行う
                        if (this.SelectionLength == 0 && this.Text.Length > this.SelectionStart)
                        {
                            if (string.Compare(this.Text.Substring(this.SelectionStart, 1), this.separator, true) == 0)
                            {
                                int pos = this.SelectionStart;
                                // Removes the separator and the character after it, or only the
                                // separator when it is last. Example: "ABCD-EFGH-" with the caret
                                // at 4 becomes "ABCD-FGH", and the caret stays at 4.
                                int count = this.Text.Length > pos + 1 ? 2 : 1;
                                this.Text = this.FormatString(this.Text.Remove(pos, count).Replace(this.separator, string.Empty));
                                this.SelectionStart = pos;
                                // Returning right after these assignments skips base.WndProc, so
                                // the control's own delete never runs on top of the rebuilt text.
                                this.SelectionLength = 0;
                                // WndProcに返す
                                return;
                            }
                        }
                        // 選択長が1かつキャレット位置にセパレータ文字が選択されている場合は無視する
                        else if (this.SelectionLength == 1)
                        {
                            // Delete on a lone selected separator is swallowed, because
                            // reformatting would only put the separator back.
                            if (string.Compare(this.SelectedText, this.separator, true) == 0)
                            {
                                // WndProcに返す
                                return;
                            }
                        }
                        // 選択長を取得しておく
                        selLengthBakup = this.SelectionLength;
                    }
                    break;
                // Here WParam is the translated character, so Backspace arrives as 0x08 and is
                // compared with VK_BACK.
                case WM_CHAR:
                    // 文字入力
                    char keyInputCahr = (char)m.WParam.ToInt32();
                    // 制御文字以外はチェックを行う
                    if (!char.IsControl(keyInputCahr))
                    {
                        // キー入力許可文字
                        if (!this.IsPermitChar(keyInputCahr))
                        {
                            // WndProcに返す
                            return;
                        }
                    }
                    // 選択長が1かつキャレット位置にセパレータ文字が選択されている場合
                    if (this.SelectionLength == 1)
                    {
                        // When the key is full, typing over a selected separator adds one raw
                        // character past the pattern's capacity, and FormatString would drop it,
                        // so the keystroke is discarded instead.
                        if (string.Compare(this.SelectedText, this.separator, true) == 0)
                        {
                            // 最大文字数に達していたら変更はない
                            if (this.Text.Length == this.MaxLength)
                            {
                                // WndProcに返す
                                return;
                            }
                        }
                    }
                    // キーがBackSpaceの場合
                    if (keyInputCahr == VK_BACK)
                    {
                        // 選択長が0かつキャレット位置より1つ前にセパレータ文字が存在する場合は、さらにその前の文字を削除
                        if (this.SelectionLength == 0 && this.SelectionStart > 0)
                        {
                            // Backspace just after a separator also deletes the character before
                            // it, so the user never removes only a separator that reformatting
                            // would restore.
                            if (string.Compare(this.Text.Substring(this.SelectionStart - 1, 1), this.separator, true) == 0)
                            {
                                // 2文字前の位置
                                int pos = this.SelectionStart - 2;
                                // This happens only when the separator is the first character, so
                                // there is nothing before it to delete.
                                if (pos < 0)
                                {
                                    // WndProcに返す
                                    return;
                                }
                                // 再初期化
                                this.Text = this.FormatString(this.Text.Remove(pos, 2).Replace(this.separator, string.Empty));
                                // Example: "ABCD-E" with the caret at 5 removes "D-", which leaves
                                // raw "ABCE", formatted as "ABCE-", with the caret at 3.
                                this.SelectionStart = pos;
                                this.SelectionLength = 0;
                                // WndProcに返す
                                return;
                            }
                        }
                        // 選択長が1かつキャレット位置にセパレータ文字が選択されている場合は無視する
                        else if (this.SelectionLength == 1)
                        {
                            if (string.Compare(this.SelectedText, this.separator, true) == 0)
                            {
                                // WndProcに返す
                                return;
                            }
                        }
                    }
                    // 選択長を取得しておく
                    selLengthBakup = this.SelectionLength;
                    break;
                // Cutting or clearing exactly one separator is refused, because CustomString would
                // simply insert it again.
                case WM_CUT:
                case WM_CLEAR:
                    // 選択長が1かつキャレット位置にセパレータ文字が選択されている場合は無視する
                    if (this.SelectionLength == 1)
                    {
                        if (string.Compare(this.SelectedText, this.separator, true) == 0)
                        {
                            // WndProcに返す
                            return;
                        }
                    }
                    // 選択長を取得しておく
                    selLengthBakup = this.SelectionLength;
                    break;
                case WM_PASTE:
                    // 貼り付け文字
                    string pasteString = (string)Clipboard.GetDataObject().GetData(DataFormats.Text);
                    if (string.IsNullOrEmpty(pasteString))
                    {
                        // WndProcに返す
                        return;
                    }
                    // Separators in the pasted text are ignored during the check. A paste made
                    // only of separators becomes an empty string, which passes, and CustomString
                    // later strips those separators.
                    if (!this.IsPermitString(pasteString.Replace(this.separator, string.Empty)))
                    {
                        // WndProcに返す
                        return;
                    }
                    // 選択長が1かつキャレット位置にセパレータ文字が選択されている場合
                    if (this.SelectionLength == 1)
                    {
                        // The same full-key rule applies here as for typing over a selected
                        // separator.
                        if (string.Compare(this.SelectedText, this.separator, true) == 0)
                        {
                            // 最大文字数に達していたら変更はない
                            if (this.Text.Length == this.MaxLength)
                            {
                                // WndProcに返す
                                return;
                            }
                        }
                    }
                    // 選択長を取得しておく
                    selLengthBakup = this.SelectionLength;
                    break;
                default:
                    break;
            }
            
            // 親のWndProc呼び出し
            base.WndProc(ref m);

            // 再フォーマット処理
            switch (m.Msg)
            {
                // This second pass runs after base.WndProc has changed the text, so the control's
                // own edit is then reshaped into the group pattern.
                case WM_KEYDOWN:
                    // キーがDeleteの場合
                    if ((ushort)m.WParam.ToInt32() == VK_DELETE)
                    {
                        // 再初期化
                        this.CustomString('.', selLengthBakup);
                    }
                    break;
                // Every WM_CHAR that reached the base control, Backspace included, is reformatted.
                // The character is passed along so CustomString can choose how to move the caret.
                case WM_CHAR:
                    // 文字入力
                    this.CustomString((char)m.WParam.ToInt32(), selLengthBakup);
                    break;
                case WM_CUT:
                case WM_CLEAR:
                // '\0' marks clipboard and clear edits, which follow their own caret rule in
                // CustomString.
                case WM_PASTE:
                    // 編集操作
                    this.CustomString('\0', selLengthBakup);
                    break;
                default:
                    break;
            }
        }

        /// <summary>
        /// Accepts decimal digits and the letters A to F in either case; CharacterCasing then shows
        /// lower case as upper case. The method is virtual, so a subclass can change which
        /// characters are accepted.
        /// </summary>
        protected virtual bool IsPermitChar(char c)
        {
            bool permitChar = char.IsLetter(c) && ((c >= 'A' && c <= 'F') || (c >= 'a' && c <= 'f'));
            return permitChar || char.IsDigit(c);
        }

        /// <summary>
        /// Returns true for an empty string, since no character fails the check.
        /// </summary>
        protected virtual bool IsPermitString(string s)
        {
            char[] charArray = s.ToCharArray();
            foreach (char c in charArray)
            {
                if (!this.IsPermitChar(c)) return false;
            }
            return true;
        }

        /// <summary>
        /// The caret and text are read after the base edit. adjustCount is how much the separator
        /// count changed during reformatting.
        /// </summary>
        protected void CustomString(char c, int selLength)
        {
            // 現在のキャレット位置
            int oldPos = this.SelectionStart;
            // 現在の文字列
            string oldString = this.Text;
            // セパレータ文字を除いた文字列
            string oldRawString = oldString.Replace(this.separator, string.Empty);
            // セパレータ文字を含んだ文字列に更新
            string newString = this.FormatString(oldRawString);
            // oldPos was captured before Text is replaced so the caret can be restored afterwards.
            this.Text = newString;
            // セパレータ文字の増減数
            int adjustCount = newString.Length - oldString.Length;
            // A caret at the end stays at the end. Typing "H" into "ABCD-EFG" gives "ABCD-EFGH-",
            // and the caret lands at 10, past the new separator.
            if (oldString.Length == oldPos)
            {
                // キャレットが最後尾にある場合はそのまま保つ
                oldPos = newString.Length;
            }
            else if (c == '\0')
            {
                // For clipboard and clear edits, a caret at or past the new end is shifted by the
                // change in separator count.
                if (oldPos >= newString.Length)
                {
                    // キャレット位置が文字列の最大位置かそれ以上にある場合はセパレータ文字で増減した分を計算し直す
                    oldPos += adjustCount;
                }
                // A caret that lands just after a separator is moved one place further.
                if (selLength == 0 && oldPos > 0 && newString.Length > 0)
                {
                    if (string.Compare(newString.Substring(oldPos - 1, 1), this.separator, true) == 0)
                    {
                        // 選択長が0かつキャレット位置より1つ前にセパレータ文字が存在する場合は、+1する
                        oldPos++;
                    }
                }
            }
            else
            {
                // Backspace and Delete leave the caret where the base edit or the early deletion
                // put it.
                switch (c)
                {
                    case '\b':
                        // BackSpace
                        break;
                    case '.':
                        // Delete
                        break;
                    default:
                        if (oldPos > 0 && newString.Length > 0)
                        {
                            // Example: with the caret at 4 in "ABCX-DFGH-I", typing Y gives
                            // "ABCXY-DFGH-I" with the caret at 5. Reformatting gives
                            // "ABCX-YDFG-HI", where index 4 is the separator, so the caret moves
                            // to 6, just after Y.
                            if (string.Compare(newString.Substring(oldPos - 1, 1), this.separator, true) == 0)
                            {
                                // キャレット位置より1つ前にセパレータ文字が存在する場合
                                if (selLength == 0 || selLength == 1)
                                {
                                    // 選択長が0か1かつキャレット位置より1つ前にセパレータ文字が存在する場合は、+1する
                                    oldPos++;
                                }
                            }
                        }
                        break;
                }
            }
            // キャレット位置再配置
            this.SelectionStart = oldPos;
            // 選択を解除
            this.SelectionLength = 0;
        }

        protected string FormatString(string raw)
        {
            // The group widths come from splitting the pattern; the default gives four widths of
            // 4.
            string[] words = this.format.Split(this.separatorChar);
            StringBuilder sb = new StringBuilder();
            int startIndex = 0;
            for (int i = 0; i < words.Length; i++)
            {
                string format = words[i];
                string work = raw.Substring(startIndex);
                // A full group is copied and then followed by a separator unless it is the last
                // group. So a raw value that exactly fills a group ends in a separator: "ABCD"
                // becomes "ABCD-".
                if (work.Length >= format.Length)
                {
                    sb.Append(work.Substring(0, format.Length));
                    if (i < words.Length - 1)
                    {
                        sb.Append(this.separatorChar);
                    }
                    startIndex += format.Length;
                    continue;
                }
                // A short final group is added as it is and the loop stops. Raw characters beyond
                // the last group are dropped, and an empty raw value gives an empty string.
                sb.Append(work);
                break;
            }
            return sb.ToString();
        }

        protected override void OnEnter(EventArgs e)
        {
            base.OnEnter(e);

            // Selecting everything on focus lets a new key be typed or pasted over the old one in
            // one step.
            this.SelectAll();
        }
    }
}
