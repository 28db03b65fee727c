using System;
using System.Runtime.InteropServices;

namespace Bra.Client.App.StartMenu.Utilities
{
    /// <summary>
    /// システムメニュー処理
    /// </summary>
    static class SystemMenu
    {
        /// <summary>
        /// システムメニュー処理待ち受けメッセージID
        /// </summary>
        public const uint WM_SYSCOMMAND = 0x0112;

        /// <summary>
        /// システム処理のコマンド指定 [閉じる]
        /// </summary>
        private const uint SC_CLOSE = 0xF060;

        /// <summary>
        /// メニューアイテム定数
        /// </summary>
        private const uint MF_BYCOMMAND = 0x00000000;
        /// <summary>
        /// メニューアイテムタイプ定数
        /// </summary>
        private const uint MFT_BITMAP = 0x00000004;
        /// <summary>
        /// メニューアイテムタイプ定数
        /// </summary>
        private const uint MFT_MENUBARBREAK = 0x00000020;
        /// <summary>
        /// メニューアイテムタイプ定数
        /// </summary>
        private const uint MFT_MENUBREAK = 0x00000040;
        /// <summary>
        /// メニューアイテムタイプ定数
        /// </summary>
        private const uint MFT_OWNERDRAW = 0x00000100;
        /// <summary>
        /// メニューアイテムタイプ定数
        /// </summary>
        private const uint MFT_RADIOCHECK = 0x00000200;
        /// <summary>
        /// メニューアイテムタイプ定数
        /// </summary>
        private const uint MFT_RIGHTJUSTIFY = 0x00004000;
        /// <summary>
        /// メニューアイテムタイプ定数
        /// </summary>
        private const uint MFT_RIGHTORDER = 0x00002000;
        /// <summary>
        /// メニューアイテムタイプ定数
        /// </summary>
        private const uint MFT_SEPARATOR = 0x00000800;
        /// <summary>
        /// メニューアイテムタイプ定数
        /// </summary>
        private const uint MFT_STRING = 0x00000000;

        /// <summary>
        /// メニューアイテム情報構造体への読み書きアクセス定数
        /// </summary>
        private const uint MIIM_FTYPE = 0x00000100;
        /// <summary>
        /// メニューアイテム情報構造体への読み書きアクセス定数
        /// </summary>
        private const uint MIIM_STRING = 0x00000040;
        /// <summary>
        /// メニューアイテム情報構造体への読み書きアクセス定数
        /// </summary>
        private const uint MIIM_ID = 0x00000002;

        /// <summary>
        /// メニューアイテム情報構造体
        /// </summary>
        [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto)]
        private struct MENUITEMINFO
        {
            /// <summary>
            /// 構造体のサイズ。
            /// </summary>
            public uint cbSize;
            /// <summary>
            /// 取得または設定するメンバを示すフラグ。 
            /// このパラメータは、以下を含むさまざまなメンバにアクセスする方法を示します。 
            ///   * fState
            ///   * wID
            ///   * hSubMenu
            ///   * hbmpChecked
            ///   * hbmpUnchecked
            ///   * hbmpItem
            ///   * dwItemData
            ///   * dwTypeData
            ///   * cch
            /// </summary>
            public uint fMask;
            /// <summary>
            /// メニュー項目のタイプ。 
            /// この構造体は以下の値をサポートします。 
            /// ビットマップ、メニューバーブレーク、メニューブレーク、オーナードロー、
            /// ラジオチェック、右結合、右順序、区切り文字、文字列**。
            /// MENUITEMINFO 構造体に複数のタイプを指定できます。 
            /// ただし、MFT_STRING と MFT_BITMAP は組み合わせられませんのでご注意ください。 
            /// </summary>
            public uint fType;
            /// <summary>
            /// メニュー項目の状態。
            /// </summary>
            public uint fState;
            /// <summary>
            /// プログラム定義のメニュー項目の値 
            /// </summary>
            public uint wID;
            /// <summary>
            /// プルダウンメニューやサブメニューに利用するメニューのハンドル。
            /// </summary>
            public IntPtr hSubMenu;
            /// <summary>
            /// 状態リストがチェックされているときメニュー項目に表示されるビットマップへ
            /// のハンドル。
            /// hbmpChecked が NULL であるなら、既定値のチェックマークが使われます。
            /// </summary>
            public IntPtr hbmpChecked;
            /// <summary>
            /// 状態リストがチェックされていないときメニュー項目に表示されるビットマッ
            /// プへのハンドル。
            /// hbmpUnchecked が NULL であるなら、
            /// チェックマークが使われません。
            /// </summary>
            public IntPtr hbmpUnchecked;
            /// <summary>
            /// メニュー アイテムに関連付ける 32 ビットのアプリケーション定義値。
            /// </summary>
            public IntPtr dwItemData;
            /// <summary>
            /// メニュー アイテムのコンテンツ。
            /// メニュー アイテムの型に応じ使用法が異なります。
            /// </summary>
            [MarshalAs(UnmanagedType.LPTStr)]
            public string dwTypeData;
            /// <summary>
            /// dwTypeData 構造体メンバによって参照される文字列の長さ (文字単位)。
            /// fMask に MIIM_TYPE が指定されていない場合は無視されます。
            /// </summary>
            public uint cch;
            /// <summary>
            /// メニュー アイテムを表示するビットマップへのハンドル。
            /// </summary>
            public IntPtr hbmpItem;

            /// <summary>
            /// 構造体のサイズを取得します
            /// </summary>
            public static uint sizeOf
            {
                get { return (uint)Marshal.SizeOf(typeof(MENUITEMINFO)); }
            }
        }

        /// <summary>
        /// システムメニューの[閉じる]を無効化します。
        /// </summary>
        /// <param name="handle"></param>
        public static void InvalidateSystemMenuClose(IntPtr handle)
        {
            IntPtr hMenu = GetSystemMenu(handle, 0);
            RemoveMenu(hMenu, SC_CLOSE, MF_BYCOMMAND);
        }

        /// <summary>
        /// システムメニューを拡張します。
        /// </summary>
        /// <param name="handle">ウィンドウハンドル</param>
        /// <param name="menuId">システム領域のコマンドID</param>
        /// <param name="menuText">メニュー表示文</param>
        /// <param name="preSeparator">前に区切り線を挿入</param>
        public static void AddStringSystemMenuItem(IntPtr handle, uint menuId, string menuText, bool preSeparator)
        {
            IntPtr hSysMenu = GetSystemMenu(handle, 0);
            uint menuItemIndex = 5;     // 標準のコマンドが並んでいる部分の下に追加

            // 区切り線の追加
            if (preSeparator)
            {
                MENUITEMINFO separator = new MENUITEMINFO();
                separator.cbSize = MENUITEMINFO.sizeOf;
                separator.fMask = MIIM_FTYPE;
                separator.fType = MFT_SEPARATOR;
                InsertMenuItem(hSysMenu, menuItemIndex, true, ref separator);
                menuItemIndex++;
            }

            // メニュー項目追加
            MENUITEMINFO menuString = new MENUITEMINFO();
            menuString.cbSize = MENUITEMINFO.sizeOf;
            menuString.fMask = MIIM_STRING | MIIM_ID;
            menuString.wID = menuId;
            menuString.dwTypeData = menuText;
            InsertMenuItem(hSysMenu, menuItemIndex, true, ref menuString);
        }

        /// <summary>
        /// システムメニューへの参照
        /// </summary>
        /// <param name="hWnd"></param>
        /// <param name="bRevert"></param>
        /// <returns></returns>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        private static extern IntPtr GetSystemMenu(IntPtr hWnd, uint bRevert);

        /// <summary>
        /// メニュー項目をメニューから削除する
        /// </summary>
        /// <param name="hMenu"></param>
        /// <param name="nPosition"></param>
        /// <param name="wFlags"></param>
        /// <returns></returns>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        private static extern uint RemoveMenu(IntPtr hMenu,
            uint nPosition, uint wFlags);

        /// <summary>
        /// メニューに新しいメニュー項目を挿入
        /// </summary>
        /// <param name="hMenu"></param>
        /// <param name="uItem"></param>
        /// <param name="fByPosition"></param>
        /// <param name="lpmii"></param>
        /// <returns></returns>
        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        private extern static bool InsertMenuItem(IntPtr hMenu,
            uint uItem, bool fByPosition, [In] ref MENUITEMINFO lpmii);
    }
}
