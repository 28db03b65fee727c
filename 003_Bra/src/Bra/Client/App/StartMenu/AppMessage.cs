/*
 * Maps each message ID to its text, icon, buttons and default button in one static table, and
 * shows the matching entry in a message box titled with the start menu's display name. Both Show
 * overloads look the entry up by ID the same way. One shows the box without an owner and can
 * append detail text; the other attaches the box to an owner window and shows only the stored
 * text. Only BSMS_1160 and BSMS_2020 ask Yes/No, every other entry shows OK alone, and every entry
 * makes the first button the default.
 */
using System.Windows.Forms;

namespace Bra.Client.App.StartMenu
{
    /// <summary>
    /// BRA共通メッセージ表示クラス
    /// </summary>
    internal static class AppMessage
    {
        /// <summary>
        /// メッセージボックスのタイトル
        /// </summary>
        private const string Caption = ProgramDisplayName.StartMenu;

        /// <summary>
        /// メッセージ情報(MessageIDごとに1件)
        /// </summary>
        private static readonly MessageInfoCollection messages = new MessageInfoCollection()
        {
            new MessageInfo(MessageID.BSMS_00010, "予期しないエラーが発生しました。\r\nBRAスタートメニューを終了します。", MessageBoxIcon.Error, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1010, "お知らせ設定は、インターネット環境でのご利用(BRAライセンスが有効な場合)のみ設定できます。", MessageBoxIcon.Information, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1020, "ネットワーク設定を保存できませんでした。", MessageBoxIcon.Error, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1030, "ライセンスキーを入力してください。", MessageBoxIcon.Warning, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1040, "入力されたライセンスキーは登録されていません。\r\nライセンスキーを確認してください。", MessageBoxIcon.Warning, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1050, "お知らせ設定を登録できませんでした。\r\nしばらくたってから、もう一度お試しください。", MessageBoxIcon.Error, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1060, "e-Mailアドレスが正しくないか、配信できなかったアドレスです。\r\ne-Mailアドレスを確認してください。", MessageBoxIcon.Warning, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1070, "FAX番号が正しくないか、配信できなかった番号です。\r\nFAX番号を確認してください。", MessageBoxIcon.Warning, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1080, "e-Mailアドレスを入力してください。", MessageBoxIcon.Warning, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1090, "FAX番号を入力してください。", MessageBoxIcon.Warning, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1100, "サーバに接続できませんでした。\r\nBRAスタートメニューの更新を確認できませんでした。\r\nネットワーク設定を確認してください。", MessageBoxIcon.Warning, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1110, "ダウンロードサーバが混み合っています。\r\nしばらくたってから、もう一度お試しください。", MessageBoxIcon.Warning, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1120, "ファイルをダウンロードできませんでした。\r\nしばらくたってから、もう一度お試しください。", MessageBoxIcon.Error, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1130, "処理中にエラーが発生しました。\r\n詳細はログファイルを確認してください。", MessageBoxIcon.Error, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1140, "プログラムを起動できませんでした。", MessageBoxIcon.Error, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1160, "このプログラムはインストールされていません。\r\nダウンロードしてインストールしますか？", MessageBoxIcon.Question, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1180, "ダウンロードしたファイルを保存できませんでした。\r\nディスクの空き容量や書き込み権限を確認してください。", MessageBoxIcon.Error, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1190, "インターネット環境でのご利用(BRAライセンス認証)が有効でないため、ダウンロードできません。\r\n「設定」-「BRAライセンス設定」を確認してください。", MessageBoxIcon.Information, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1210, "インストールがキャンセルされました。", MessageBoxIcon.Information, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1220, "インストールに失敗しました。", MessageBoxIcon.Error, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1230, "インストールが完了しました。", MessageBoxIcon.Information, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1240, "プロキシサーバのアドレスを正しく入力してください。", MessageBoxIcon.Warning, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1250, "BRAライセンスの確認に失敗しました。\r\nインターネットへの接続を確認し、しばらくたってから、もう一度お試しください。", MessageBoxIcon.Error, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1260, "「インターネット環境でのご利用」から「インターネット未接続でのご利用」には変更できません。\r\n変更したい場合は、ご所属の青色申告会にご連絡ください。", MessageBoxIcon.Warning, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1270, "サポートツールを起動できませんでした。", MessageBoxIcon.Error, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1280, "同じe-Mailアドレスが入力されています。", MessageBoxIcon.Warning, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1290, "ブルーリターンA2014以前を起動できませんでした。", MessageBoxIcon.Error, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1300, "BRAライセンスの有効期限が近づいています。\r\n継続のお手続きをお願いします。", MessageBoxIcon.Information, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1310, "BRAライセンスの有効期限が過ぎています。\r\n継続のお手続きをお願いします。", MessageBoxIcon.Warning, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1320, "ポート番号は0～65535の数値で入力してください。", MessageBoxIcon.Warning, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_1330, "転送サイズは512～2048(KB)の数値で入力してください。", MessageBoxIcon.Warning, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1),
            new MessageInfo(MessageID.BSMS_2020, "インストールには管理者の権限が必要です。\r\n「ユーザーアカウント制御」画面で「はい」を選択して、もう一度実行しますか？", MessageBoxIcon.Question, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button1),
        };

        /// <summary>
        /// メッセージを表示する(詳細情報を付けて、オーナーなしで)
        /// </summary>
        /// <param name="id">メッセージID</param>
        /// <param name="detail">詳細情報</param>
        /// <returns>押されたボタン</returns>
        public static DialogResult Show(MessageID id, string detail)
        {
            // The lookup goes through the collection's indexer with the ID as key, and the table
            // holds one entry per ID.
            MessageInfo info = messages[id];
            // When detail is null or empty, the stored text is shown alone; otherwise a blank line
            // separates them. For example, BSMS_1140 with an exception message shows
            // "プログラムを起動できませんでした。", then an empty line, then that message.
            string text = string.IsNullOrEmpty(detail) ? info.Message : info.Message + "\r\n\r\n" + detail;
            // The result is Yes or No for the two Yes/No entries; for any other entry it comes
            // from a box whose only button is OK.
            return MessageBox.Show(text, Caption, info.Buttons, info.Icon, info.DefaultButton);
        }

        /// <summary>
        /// メッセージを表示する
        /// </summary>
        /// <param name="owner">オーナーウィンドウ</param>
        /// <param name="id">メッセージID</param>
        /// <returns>押されたボタン</returns>
        public static DialogResult Show(IWin32Window owner, MessageID id)
        {
            // This overload never appends detail text.
            MessageInfo info = messages[id];
            // Passing owner ties the box to that window rather than showing it unowned.
            return MessageBox.Show(owner, info.Message, Caption, info.Buttons, info.Icon, info.DefaultButton);
        }
    }
}
