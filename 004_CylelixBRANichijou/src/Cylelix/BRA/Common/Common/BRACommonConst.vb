Namespace Global.Cylelix.BRA.Common.Common

    ''' <summary>
    ''' 共通定数（ログ・メッセージ・行編集・コード種別）
    ''' </summary>
    ''' <remarks>ログのキーは BRALogger へそのまま渡す文字列（"METHOD_START" 等）。</remarks>
    Public NotInheritable Class BRACommonConst

        ''' <summary>メソッド開始ログのキー</summary>
        Public Const LOG_METHOD_START As String = "METHOD_START"
        ''' <summary>メソッド終了ログのキー</summary>
        Public Const LOG_METHOD_END As String = "METHOD_END"
        ''' <summary>システムエラーのメッセージID</summary>
        Public Const ZZM499E As String = "ZZM499E"

        ''' <summary>
        ''' Holds constants and nested types only; no instances.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 行編集の操作（RowEdit・右クリックメニューの項目）
        ''' </summary>
        Public Enum RowEditOptions
            ''' <summary>
            ''' Members take implicit values from 0 in declared order, so Insert is 0; adding or
            ''' reordering a member shifts every later value, which matters wherever these values
            ''' are stored or compared as numbers.
            ''' </summary>
            Insert
            Delete
            ''' <summary>
            ''' Copy (2) and CopyRow (11) are distinct values; code that switches on one does not
            ''' catch the other.
            ''' </summary>
            Copy
            Paste
            Clear
            Cut
            Move
            Create
            ''' <summary>
            ''' AddRow is 8.
            ''' </summary>
            AddRow
            RowInsert
            RowDelete
            CopyRow
            PasteRow
            ClearRow
            ''' <summary>
            ''' DeleteRow (14) is a separate value from Delete (1) and RowDelete (10).
            ''' </summary>
            DeleteRow
            ReverseRow
            ''' <summary>
            ''' IC_UP is 16; the four IC_ members run 16 to 19.
            ''' </summary>
            IC_UP
            IC_DOWN
            IC_PASTE
            IC_DELETE
            ''' <summary>
            ''' JYUTSUGO is 20.
            ''' </summary>
            JYUTSUGO
            JYUTSU_IGAI
            NYURYOKU_LOCK
            SYUUSEI
            ShowTemporaryDialog
            ''' <summary>
            ''' Enter is the last member, 25, making 26 members in all.
            ''' </summary>
            Enter
        End Enum

        ''' <summary>
        ''' コードテーブル（T006_cd）のコード種別
        ''' </summary>
        Public NotInheritable Class CdSyuCdEnum
            ''' <summary>モード編集</summary>
            Public Const ModeHenshu As String = "D35"
            ''' <summary>表示順</summary>
            Public Const HyojiJun As String = "D36"
            ''' <summary>複合仕訳パターン</summary>
            Public Const Fukugosiwkpt As String = "D37"

            ''' <summary>
            ''' A class of string constants rather than an Enum because the code types are strings
            ''' such as "D35"; it cannot be instantiated.
            ''' </summary>
            Private Sub New()
            End Sub
        End Class

        ''' <summary>
        ''' 摘要の選択条件
        ''' </summary>
        Public Enum TKYSELECT
            ''' <summary>条件指定なし</summary>
            NASHI = 0
            ''' <summary>条件を含む</summary>
            JKNKKGN = 1
        End Enum

        ''' <summary>
        ''' 画面の補助科目区分
        ''' </summary>
        Public Enum GMHJKmk
            ''' <summary>補助科目あり</summary>
            HJ_KMK = 0
            ''' <summary>補助科目を無視する</summary>
            MUSHI_HJ_KMK = 1
        End Enum
    End Class

    ''' <summary>
    ''' 共通定数
    ''' </summary>
    Public NotInheritable Class CommonConst

        ''' <summary>メソッド開始ログのキー</summary>
        Public Const METHOD_START As String = BRACommonConst.LOG_METHOD_START
        ''' <summary>メソッド終了ログのキー</summary>
        Public Const METHOD_END As String = BRACommonConst.LOG_METHOD_END

        ''' <summary>仕訳の処理区分：処理中</summary>
        Public Const PCS_CLS_CHU As String = "1"
        ''' <summary>仕訳の処理フラグ：作成</summary>
        Public Const PCS_FLG_SAKUSEI As Boolean = True

        ''' <summary>明細行（表示行）の行区分</summary>
        Public Const Scroll_Disply_ROW_FLG As Integer = 1
        ''' <summary>グループ合計行の行区分</summary>
        Public Const Group_Goukei_ROW_FLG As Integer = 2
        ''' <summary>編集中の明細行の行区分</summary>
        Public Const Scoll_Disply_Drity_Row_FLG As Integer = 3

        ''' <summary>コードテーブルの起票元：確認マーク</summary>
        Public Const SYOHIN_KAKUTEI As String = "D40"
        ''' <summary>コードテーブルの起票元：仕訳事例区分</summary>
        Public Const SWKJR_KBN As String = "D41"

        ''' <summary>
        ''' METHOD_START and METHOD_END take their values from BRACommonConst, so both names log the
        ''' same key and a change there carries over; no instances.
        ''' </summary>
        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' 共通定数（値）
    ''' </summary>
    Public NotInheritable Class BRAConst

        ''' <summary>空文字</summary>
        Public Const EMPTY_STR As String = ""
        ''' <summary>フラグ：はい</summary>
        Public Const FLG_YES As String = "1"

        ''' <summary>
        ''' Value constants only; no instances.
        ''' </summary>
        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' 画面共通の定義
    ''' </summary>
    Public NotInheritable Class BRAConstantCommonDef

        ''' <summary>
        ''' Enum holder only; no instances.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 画面の補助科目入力モード
        ''' </summary>
        Public Enum GmhjMode
            ''' <summary>参照</summary>
            Sansho = 0
            ''' <summary>登録</summary>
            Torok = 1
        End Enum

        ''' <summary>
        ''' 補助科目の有無
        ''' </summary>
        Public Enum HojokmkMode
            ''' <summary>補助科目あり</summary>
            Exist = 0
            ''' <summary>補助科目なし</summary>
            NotExist = 1
        End Enum
    End Class
End Namespace
