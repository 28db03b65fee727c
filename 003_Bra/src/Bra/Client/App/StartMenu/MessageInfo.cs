using System.Collections.ObjectModel;
using System.Windows.Forms;

namespace Bra.Client.App.StartMenu
{
    /// <summary>
    /// BRA共通メッセージ情報保持クラス
    /// </summary>
    internal class MessageInfo
    {
        /// <summary>
        /// メッセージID
        /// </summary>
        public readonly MessageID ID;

        /// <summary>
        /// メッセージ文字列
        /// </summary>
        public readonly string Message;

        /// <summary>
        /// メッセージボタン種別
        /// </summary>
        public readonly MessageBoxButtons Buttons;

        /// <summary>
        /// メッセージアイコン種別
        /// </summary>
        public readonly MessageBoxIcon Icon;

        /// <summary>
        /// メッセージデフォルト選択ボタン種別
        /// </summary>
        public readonly MessageBoxDefaultButton DefaultButton;

        /// <summary>
        /// コンストラクタ
        /// </summary>
        /// <param name="id">メッセージID</param>
        /// <param name="message">メッセージ文字列</param>
        /// <param name="icon">メッセージアイコン種別</param>
        /// <param name="buttons">メッセージボタン種別</param>
        /// <param name="defaultButton">メッセージデフォルト選択ボタン種別</param>
        public MessageInfo(MessageID id, string message, MessageBoxIcon icon, MessageBoxButtons buttons, MessageBoxDefaultButton defaultButton)
        {
            // All fields are readonly, so a message cannot change after it is built.
            ID = id;
            Message = message;
            Icon = icon;
            Buttons = buttons;
            DefaultButton = defaultButton;
        }
    }

    /// <summary>
    /// BRA共通メッセージ情報キー付コレクションクラス
    /// </summary>
    internal class MessageInfoCollection : KeyedCollection<MessageID, MessageInfo>
    {
        /// <summary>
        /// キー値(MessageID)を取得する
        /// </summary>
        /// <param name="item">メッセージ情報</param>
        protected override MessageID GetKeyForItem(MessageInfo item)
        {
            // Messages are keyed by ID. Adding a second message with the same ID throws an
            // ArgumentException.
            return item.ID;
        }
    }
}
