' Holds the constants the rest of the program reads by class name: count and size limits, screen,
' report and menu captions, field names for input-check messages, date and amount format strings,
' control and text-object names that are looked up as strings, and small code values that pick
' modes and categories. Almost every member is a Const, so its literal is compiled into each
' caller, and callers in other assemblies keep the old value until they are rebuilt. The Shared
' ReadOnly members near the end are read from PackageEnv during the class's shared initialization,
' so they follow the package edition and year at run time. Many groups reuse the same small
' numbers or strings, so a value such as 1 does not by itself show which group it belongs to;
' related groups pair up by name suffix, by position or by equal text.
Namespace Common
    ''' <summary>
    ''' Consts Class
    ''' </summary>
    ''' <remarks>定数クラス</remarks>
    Public NotInheritable Class NCJConst

        ''' <summary>
        ''' 参照ファイル最大数
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_MAX_REF_FILE_COUNT As Integer = 10000

        ''' <summary>
        ''' 検索最大件数
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_MAX_SEARCH_COUNT As Integer = 5000

        ''' <summary>
        ''' Integer zero. NCJ_NUMBER_0 holds the same value as a Byte, and NCJ_ZERO and
        ''' NCJ_MONJI_ZERO hold it as the string "0". Pick the member whose type matches the other
        ''' side of a comparison so that no conversion is needed.
        ''' </summary>
        Public Const NCJ_NUM_0 As Integer = 0

        ''' <summary>
        ''' 仕訳最大件数
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_MAX_SWK_COUNT = 32734

        ''' <summary>
        ''' 体験データ作成件数
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_TAIKEN_COUNT As Integer = 100

        ''' <summary>
        ''' 印刷部数最大値
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_MAX_PRINT_COUNT As Integer = 999

        ''' <summary>
        ''' 印刷部数最小値
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_MIN_PRINT_COUNT As Integer = 0

        ''' <summary>
        ''' 使用科目新規作成可能最大数
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_MAX_FGSWK_COUNT As Integer = 40

        ''' <summary>
        ''' チェック
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_CHECK As String = "レ"

        ''' <summary>
        ''' 全角ハイフン
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_ZENKAKU_MINUS As String = "－"

        ''' <summary>
        ''' 半角ハイフン
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_HANKAKU_MINUS As String = "-"

        ''' <summary>
        ''' カンマ
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_COMMA As String = ","


        ''' <summary>
        ''' 補助科目コード「001」
        ''' </summary>
        ''' <remarks>科目名称</remarks>
        Public Const NCJ_HJKMK_CD_001 As String = "001"

        ''' <summary>
        ''' 補助科目コード「009」
        ''' </summary>
        ''' <remarks>科目名称</remarks>
        Public Const NCJ_HJKMK_CD_009 As String = "009"

        ''' <summary>
        ''' 補助科目コード「999」
        ''' </summary>
        ''' <remarks>科目名称</remarks>
        Public Const NCJ_HJKMK_CD_999 As String = "999"

        ''' <summary>
        ''' 補助科目名称「その他」
        ''' </summary>
        ''' <remarks>科目名称</remarks>
        Public Const NCJ_HJKMK_MEI_999 As String = "その他"

        ''' <summary>
        ''' 補助科目区分「未使用科目はレをはずす」
        ''' </summary>
        ''' <remarks>科目名称</remarks>
        Public Const NCJ_HJ_KBN_MONGON_CHECKED As String = "未使用科目はレをはずす"

        ''' <summary>
        ''' 補助科目区分「使用科目はレをつける」
        ''' </summary>
        ''' <remarks>科目名称</remarks>
        Public Const NCJ_HJ_KBN_MONGON_UNCHECKED As String = "使用科目はレをつける"

        ''' <summary>
        ''' タイトル「勘定科目の変更」
        ''' </summary>
        ''' <remarks>科目名称</remarks>
        Public Const NCJ_AB02_TITLE_HENKO As String = "勘定科目の変更"

        ''' <summary>
        ''' タイトル「勘定科目の新規作成」
        ''' </summary>
        ''' <remarks>科目名称</remarks>
        Public Const NCJ_AB02_TITLE_SHINKI As String = "勘定科目の新規作成"

        ''' <summary>
        ''' タイトル「補助科目の変更」
        ''' </summary>
        ''' <remarks>科目名称</remarks>
        Public Const NCJ_AB03_TITLE_HENKO As String = "補助科目の変更"

        ''' <summary>
        ''' タイトル「補助科目の新規作成」
        ''' </summary>
        ''' <remarks>科目名称</remarks>
        Public Const NCJ_AB03_TITLE_SHINKI As String = "補助科目の新規作成"

        ''' <summary>
        ''' タイトル「仕訳帳入力」
        ''' </summary>
        ''' <remarks>仕訳帳入力</remarks>
        Public Const NCJ_BB01_TITLE_SWKCHO As String = "仕訳帳入力"

        '****************************
        'CA01画面のタイトル
        '****************************
        Public Const NCJ_TITLE_GKZNDK As String = "合計残高試算表"

        ''' <summary>
        ''' Same text as NCJ_CNT_CA01_TBSKJYMTTY, so a menu entry name and this title compare equal
        ''' with plain string equality.
        ''' </summary>
        Public Const NCJ_TITLE_GBGKZNDK As String = "月別合計残高試算表"
        ''' <summary>
        ''' Same text as NCJ_CNT_CA01_TSTSYHY and NCJ_CSV_FILENAME_TSKTS. The CSV title
        ''' NCJ_CSV_TITLE_TSYAKU_TAISYO wraps the same words in 《》 and therefore does not equal this
        ''' value.
        ''' </summary>
        Public Const NCJ_TITLE_TSYAKU As String = "貸借対照表"
        ''' <summary>
        ''' Declared without As, so the constant takes the type of its literal, String. The process
        ''' kinds "1" and "2" are text, and comparing them with the Integer 1 relies on a
        ''' conversion. The same strings also serve as NCJ_CLOSE_KBN_TOROKU, NCJ_PRINT_HANI_ALL and
        ''' others, so compare a value only with members of its own group.
        ''' </summary>
        Public Const NCJ_SHORI_KBN_SHINKI = "1"
        Public Const NCJ_SHORI_KBN_HENKO = "2"

        '****************************
        '入力チェックメッセージ用項目名
        '****************************
        Public Const NCJ_MSG_PRINT_DATE_YEAR As String = "日付年"
        ''' <summary>
        ''' The year, month and day parts of the print date each have their own caption, and
        ''' NCJ_MSG_PRINT_DATE names the whole date. A check can therefore report either the single
        ''' part that failed or the date as a whole.
        ''' </summary>
        Public Const NCJ_MSG_PRINT_DATE_MONTH As String = "日付月"
        Public Const NCJ_MSG_PRINT_DATE_DAY As String = "日付日"
        Public Const NCJ_MSG_PRINT_DATE As String = "日付年月日"
        Public Const NCJ_MSG_KMK_MEI As String = "科目名称"
        Public Const NCJ_MSG_HJKMK_MEI As String = "補助科目名称"
        Public Const NCJ_MSG_PAGE_START As String = "開始ページ"
        Public Const NCJ_MSG_PAGE_END As String = "終了ページ"
        ''' <summary>
        ''' Caption for the totalling period as a full date. Unlike the print-date captions above,
        ''' this one has no separate year, month and day captions beside it.
        ''' </summary>
        Public Const NCJ_MSG_SYKE_TERM As String = "集計期間年月日"
        ''' <summary>
        ''' Bare unit captions for year, month and day. NCJ_YEAR further down holds the same 年 text
        ''' under another name.
        ''' </summary>
        Public Const NCJ_MSG_YEAR As String = "年"
        Public Const NCJ_MSG_MONTH As String = "月"
        ''' <summary>
        ''' Same text as NCJ_DENP_DATE in the correction-record captions, so either member yields
        ''' the identical message wording.
        ''' </summary>
        Public Const NCJ_MSG_DENPYO_DATE As String = "伝票日付年月日"
        Public Const NCJ_MSG_DAY As String = "日"
        ''' <summary>
        ''' Debit-side code captions. NCJ_KRKT_KMK_CD and NCJ_KRKT_KMK_CD_KJNM further down hold
        ''' exactly the same text, so any of the three prints the same caption.
        ''' </summary>
        Public Const NCJ_MSG_KRKT_KMK_CD As String = "借方科目コード"
        Public Const NCJ_MSG_KRKT_HJKMK_CD As String = "借方補助科目コード"
        ''' <summary>
        ''' Unlike its neighbours, this name has no MSG part. Its text is the same as
        ''' NCJ_KRKT_Z_KBN_KJNM.
        ''' </summary>
        Public Const NCJ_KRKT_Z_KBN As String = "借方税区分"
        Public Const NCJ_MSG_KSKT_KMK_CD As String = "貸方科目コード"
        Public Const NCJ_MSG_KSKT_HJKMK_CD As String = "貸方補助科目コード"
        ''' <summary>
        ''' The text is the credit-side tax category caption, the same as NCJ_KSKT_Z_KBN_KJNM, even
        ''' though the name has no credit-side part.
        ''' </summary>
        Public Const NCJ_KMK_Z_KBN As String = "貸方税区分"
        ''' <summary>
        ''' Caption for the save destination field in input-check messages.
        ''' </summary>
        Public Const NCJ_MSG_HZN_SK As String = "保存先"

        '****************************
        '業種区分
        '****************************
        Public Const NCJ_GYSH_KBN_KURORS_FLG As Integer = 1 '小売・卸売業
        ''' <summary>
        ''' Business-type codes run from 1 to 10 in the same order as the *_TEXT captions further
        ''' down, and they pair by name suffix. For example, NCJ_GYSH_KBN_KNCHK_FLG is 4 and goes
        ''' with NCJ_GYSH_KBN_KNCHK_TEXT (建設業), and NCJ_GYSH_KBN_NOGY_FLG is 9 and goes with 農業.
        ''' </summary>
        Public Const NCJ_GYSH_KBN_SRVC_FLG As Integer = 2 'サービス
        Public Const NCJ_GYSH_KBN_SIZ_FLG As Integer = 3 '製造業
        Public Const NCJ_GYSH_KBN_KNCHK_FLG As Integer = 4 '建設業
        Public Const NCJ_GYSH_KBN_INSHK_FLG As Integer = 5 '飲食業
        Public Const NCJ_GYSH_KBN_RBYO_FLG As Integer = 6 '理容・美容業
        Public Const NCJ_GYSH_KBN_UNSO_FLG As Integer = 7 '運送業
        Public Const NCJ_GYSH_KBN_FDSNCHNTI_FLG As Integer = 8 '不動産賃貸業
        Public Const NCJ_GYSH_KBN_NOGY_FLG As Integer = 9 '農業
        ''' <summary>
        ''' Highest business-type code, 10. Any value outside 1 to 10 has no caption among the
        ''' *_TEXT members.
        ''' </summary>
        Public Const NCJ_GYSH_KBN_OTHE_FLG As Integer = 10 'その他

        '****************************
        '補助科目の有無のフラグ
        '****************************
        Public Const NCJ_HJ_KMK_UMU_KBN_1 As Integer = 1  '補助科目なし(補助科目数0)
        ''' <summary>
        ''' Codes 1 to 3 for whether an account has sub-accounts. NCJ_HJKMKUMUKBN_1 further down
        ''' holds the first code as the string "1", so String and Integer comparisons need different
        ''' members.
        ''' </summary>
        Public Const NCJ_HJ_KMK_UMU_KBN_2 As Integer = 2  '補助科目あり(補助科目数常に1)
        Public Const NCJ_HJ_KMK_UMU_KBN_3 As Integer = 3  '補助科目あり(補助科目数は常に1以上)

        '****************************
        '補助科目区分
        '****************************
        Public Const NCJ_HJ_KBN_1 As Integer = 1  '未使用科目はレをはずす
        ''' <summary>
        ''' Codes 1 and 2 pair with the NCJ_HJ_KBN_MONGON_CHECKED and NCJ_HJ_KBN_MONGON_UNCHECKED
        ''' texts above. Both texts contain the NCJ_CHECK mark レ. Code 3 has no message text of its
        ''' own.
        ''' </summary>
        Public Const NCJ_HJ_KBN_2 As Integer = 2  '使用科目はレをつける
        Public Const NCJ_HJ_KBN_3 As Integer = 3 '補助科目なし

        '**************************
        '記号・文字
        '**************************
        Public Const NCJ_PRINT_DATE_FORMAT As String = "印刷日　{0}年{1}月{2}日"
        ''' <summary>
        ''' Property names held as strings. A lookup such as Type.GetProperty is case-sensitive
        ''' unless told otherwise, so the exact case of each value matters.
        ''' </summary>
        Public Const NCJ_KMK_MEI_PROPERTY As String = "Kmk_mei"

        '******************************
        ' 科目名称設定変数
        '******************************
        Public Const NCJ_OUT_CD_PROPERTY As String = "out_cd"
        ''' <summary>
        ''' These lower-case forms differ from NCJ_OUT_CD and NCJ_IN_CD further down only in the
        ''' case of the first letter. In a case-sensitive lookup, at most one member of each pair
        ''' can match a given property.
        ''' </summary>
        Public Const NCJ_IN_CD_PROPERTY As String = "in_cd"
        ''' <summary>
        ''' Main, sub and full account code property names. All three use an upper-case K followed
        ''' by lower-case letters, the same casing as NCJ_KMK_MEI_PROPERTY.
        ''' </summary>
        Public Const NCJ_KMK_MAIN_CD_PROPERTY As String = "Kmk_main_cd"
        Public Const NCJ_KMK_SUB_CD_PROPERTY As String = "Kmk_sub_cd"
        Public Const NCJ_KMK_CD_PROPERTY As String = "Kmk_cd"


        '************************
        '行編集テンプレート 部品名称
        '***********************
        Public Const NCJ_TBL_CELL_IMC_KNJKMK_ICON As String = "ImcKnjKmkIcon" '科目アイコン
        ''' <summary>
        ''' Control names inside the row-edit templates, fetched by string. If a control is renamed
        ''' in a template, its constant here no longer finds it, so the two must change together.
        ''' </summary>
        Public Const NCJ_TBL_CELL_IMC_HJKMK_ICON As String = "ImcHjkmkIcon" '補助科目アイコン
        ''' <summary>
        ''' The Lbc and Tbc prefixes mark two different controls that both show the account code.
        ''' The L and R variants below are this name plus a side letter: "LbcKnjkmkCd" &amp;
        ''' NCJ_RL_KBN_L gives "LbcKnjkmkCdL", the value of NCJ_TBL_CELL_LBC_KNJKMK_CD_L.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_KNJKMK_CD As String = "LbcKnjkmkCd" '科目コード
        Public Const NCJ_TBL_CELL_TBC_KNJKMK_CD As String = "TbcKnjkmkCd" '科目コード
        Public Const NCJ_TBL_CELL_LBC_KNJKMK_CD_L As String = "LbcKnjkmkCdL" '科目コード
        Public Const NCJ_TBL_CELL_LBC_KNJKMK_CD_R As String = "LbcKnjkmkCdR" '科目コード
        Public Const NCJ_TBL_CELL_LBC_HJKMK_CD As String = "LbcHjkmkCd" '補助科目コード
        Public Const NCJ_TBL_CELL_LBC_KMK_MEI As String = "LbcKmkMei" '科目名称
        Public Const NCJ_TBL_CELL_LBC_HJ_KMK_MEI As String = "LbcHjKmkMei" '補助科目名称
        Public Const NCJ_TBL_CELL_TBC_KMK_MEI As String = "TbcKmkMei" '科目名称
        ''' <summary>
        ''' The left and right name cells follow the same pattern as the code cells:
        ''' NCJ_TBL_CELL_LBC_KMK_MEI plus "L" or "R".
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_KMK_MEI_L As String = "LbcKmkMeiL" '科目名称
        Public Const NCJ_TBL_CELL_LBC_KMK_MEI_R As String = "LbcKmkMeiR" '科目名称
        ''' <summary>
        ''' Amount cells exist only in L and R forms. There is no unsuffixed LbcKgk name in this
        ''' group.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_KGK_L As String = "LbcKgkL" '金額
        Public Const NCJ_TBL_CELL_LBC_KGK_R As String = "LbcKgkR" '金額
        Public Const NCJ_TBL_CELL_LBC_KWD_KANA_MEI As String = "LbcKwdKanaMei" 'カナ名称
        ''' <summary>
        ''' The four balance and sum cells are listed debit balance, debit sum, credit sum, credit
        ''' balance. The total-row names below keep that order.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_KRKT_ZNDK_KNGK As String = "LbcKrktZndkKngk" '借方残高金額
        Public Const NCJ_TBL_CELL_LBC_KRKT_SUM_RK As String = "LbcKrktSumRk" '借方集計欄
        Public Const NCJ_TBL_CELL_LBC_KSKT_SUM_RK As String = "LbcKsktSumRk" '貸方集計欄
        Public Const NCJ_TBL_CELL_LBC_KSKT_ZNDK_KNGK As String = "LbcKsktZndkKngk" '貸方残高金額

        '小計金額合計
        Public Const NCJ_TBL_CELL_LBC_TOTAL_KRKT_ZNDK_KNGK As String = "LbcTotalKrktZndkKngk" '借方残高金額
        ''' <summary>
        ''' Each total-row name is the row name with Total inserted after the prefix:
        ''' LbcKrktZndkKngk becomes LbcTotalKrktZndkKngk.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_TOTAL_KRKT_SUM_RK As String = "LbcTotalKrktSumRk" '借方集計欄
        Public Const NCJ_TBL_CELL_LBC_TOTAL_KSKT_SUM_RK As String = "LbcTotalKsktSumRk" '貸方集計欄
        Public Const NCJ_TBL_CELL_LBC_TOTAL_KSKT_ZNDK_KNGK As String = "LbcTotalKsktZndkKngk" '貸方残高金額

        ''' <summary>
        ''' Four more Lbc amount cells. Their Tbc total counterparts follow under the 小計 heading.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_ZNGTZNGK As String = "LbcZngtznGk"
        Public Const NCJ_TBL_CELL_LBC_KRKTTGTGK As String = "LbcKrktTgtGk"
        Public Const NCJ_TBL_CELL_LBC_KSKTTGTGK As String = "LbcKsktTgtGk"
        Public Const NCJ_TBL_CELL_LBC_ZNDK As String = "LbcZndk"
        '小計
        Public Const NCJ_TBL_CELL_TBC_TOTAL_ZNGTZNGK As String = "TbcTotalZngtznGk"
        ''' <summary>
        ''' Formed like the Lbc names above with Total inserted, but with the Tbc prefix:
        ''' LbcKrktTgtGk pairs with TbcTotalKrktTgtGk.
        ''' </summary>
        Public Const NCJ_TBL_CELL_TBC_TOTAL_KRKTTGTGK As String = "TbcTotalKrktTgtGk"
        Public Const NCJ_TBL_CELL_TBC_TOTAL_KSKTTGTGK As String = "TbcTotalKsktTgtGk"
        Public Const NCJ_TBL_CELL_TBC_TOTAL_ZNDK As String = "TbcTotalZndk"
        Public Const NCJ_TBL_CELL_LBC_KAISZNDK As String = "LbcKaiszndk"
        'Month 1～12
        Public Const NCJ_TBL_CELL_LBC_MONTH1 As String = "LbcMonth1"
        ''' <summary>
        ''' Month cell names carry 1 to 12 with no zero padding, so "LbcMonth" &amp; 10 gives
        ''' LbcMonth10, the value of NCJ_TBL_CELL_LBC_MONTH10. A padded "10" style suffix such as
        ''' "01" would not match any of them.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_MONTH2 As String = "LbcMonth2"
        Public Const NCJ_TBL_CELL_LBC_MONTH3 As String = "LbcMonth3"
        Public Const NCJ_TBL_CELL_LBC_MONTH4 As String = "LbcMonth4"
        Public Const NCJ_TBL_CELL_LBC_MONTH5 As String = "LbcMonth5"
        Public Const NCJ_TBL_CELL_LBC_MONTH6 As String = "LbcMonth6"
        Public Const NCJ_TBL_CELL_LBC_MONTH7 As String = "LbcMonth7"
        Public Const NCJ_TBL_CELL_LBC_MONTH8 As String = "LbcMonth8"
        Public Const NCJ_TBL_CELL_LBC_MONTH9 As String = "LbcMonth9"
        Public Const NCJ_TBL_CELL_LBC_MONTH10 As String = "LbcMonth10"
        Public Const NCJ_TBL_CELL_LBC_MONTH11 As String = "LbcMonth11"
        Public Const NCJ_TBL_CELL_LBC_MONTH12 As String = "LbcMonth12"
        'Season 1～4
        Public Const NCJ_TBL_CELL_LBC_SEASON1 As String = "LbcSeason1"
        ''' <summary>
        ''' The CB02_ViewMode SEASON values run from 0 to 3, one below these suffixes. For example,
        ''' SEASON3 is 2, while this group's third cell is LbcSeason3.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_SEASON2 As String = "LbcSeason2"
        Public Const NCJ_TBL_CELL_LBC_SEASON3 As String = "LbcSeason3"
        Public Const NCJ_TBL_CELL_LBC_SEASON4 As String = "LbcSeason4"
        'RkGk 1～3
        Public Const NCJ_TBL_CELL_LBC_RKGK1 As String = "LbcRkGk1"
        ''' <summary>
        ''' Three RkGk cells numbered 1 to 3, built the same way as the month and season names.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_RKGK2 As String = "LbcRkGk2"
        Public Const NCJ_TBL_CELL_LBC_RKGK3 As String = "LbcRkGk3"
        Public Const NCJ_TBL_CELL_LBC_KRKTKSSR As String = "LbcKrktKssr"
        Public Const NCJ_TBL_CELL_LBC_KSKTKSSR As String = "LbcKsktKssr"
        Public Const NCJ_TBL_CELL_LBC_KSGK As String = "LbcKsGk"

        '****************************
        '印刷帳票 1ページあたりの出力件数
        '****************************
        Public Const NCJ_LAB01_RECORD_COUNT_PER_PAGE As Integer = 48
        ''' <summary>
        ''' Every layout in this group prints 48 rows per page. For example, 100 records need 3
        ''' pages holding 48, 48 and 4 rows, which is (100 + 47) \ 48.
        ''' </summary>
        Public Const NCJ_LAB02_RECORD_COUNT_PER_PAGE As Integer = 48
        Public Const NCJ_PAB02_RECORD_COUNT_PER_PAGE As Integer = 48
        Public Const NCJ_PAB04_RECORD_COUNT_PER_PAGE As Integer = 48
        Public Const NCJ_PAB06_RECORD_COUNT_PER_PAGE As Integer = 48
        Public Const NCJ_PAB08_RECORD_COUNT_PER_PAGE As Integer = 48

        '****************************
        'DS変数部品名称
        '****************************
        '印刷日付
        Public Const NCJ_TXT_PRINT_SKKK_DATE As String = "TxtPrintSkkkDate"

        '******************
        ' 印刷帳票 印刷項目
        '******************
        Public Const NCJ_TXT_PRINT_TITLE As String = "TxtPrintTitle" '帳票タイトル
        ''' <summary>
        ''' Names of text objects on printed layouts, addressed by string. NCJ_TXT_PRINT_DATE1 and
        ''' the other *1 members further down are these same names with 1 appended.
        ''' </summary>
        Public Const NCJ_TXT_PRINT_DATE As String = "TxtPrintDate" '印刷日付
        Public Const NCJ_TXT_JGYNUSI_MEI As String = "TxtJgynusiMei" '事業主名
        Public Const NCJ_TXT_JGYSHO_MEI As String = "TxtJgyshoMei" '事業所名
        Public Const NCJ_TXT_KAIN_NO As String = "TxtKainNo" '会員番号

        '画面終了区分
        Public Const NCJ_CLOSE_KBN_TOROKU As String = "1"
        ''' <summary>
        ''' Screen-close reasons as the strings "1" to "4". Compare a close result only with these
        ''' members, because the same strings mean other things in other groups.
        ''' </summary>
        Public Const NCJ_CLOSE_KBN_CLOSE As String = "2"
        Public Const NCJ_CLOSE_KBN_PREVIEW As String = "3"
        Public Const NCJ_CLOSE_KBN_JIKKO As String = "4"

        '印刷範囲
        Public Const NCJ_PRINT_HANI_ALL As String = "1" '全てのページを出力する
        ''' <summary>
        ''' Print range kinds "1" and "2". NCJ_PRINT_HANI_ALL above is "1".
        ''' </summary>
        Public Const NCJ_PRINT_HANI_SHITEI As String = "2" '範囲指定

        ' 勘定科目名称 表示フォーマット
        Public Const NCJ_KNJKMK_MEI_FORMAT_STRING As String = "[{0}]{1}"

        ''' <summary>
        ''' Three half-width spaces, the same width as a three-character account code such as
        ''' NCJ_KMK_CD_100, so a blank code keeps that width. NCJ_HKK_SPACE_3 holds the identical
        ''' text.
        ''' </summary>
        Public Const NCJ_EMPTY_KMK_CD As String = "   "

        ''' <summary>
        ''' Code kinds 015 and 016 stand apart from the other NCJ_CODE_KBN_* members further down.
        ''' All of them are three-character, zero-padded strings.
        ''' </summary>
        Public Const NCJ_CODE_KBN_015 As String = "015"
        Public Const NCJ_CODE_KBN_016 As String = "016"

        ''' <summary>
        ''' Word 現在, appended as display text.
        ''' </summary>
        Public Const NCJ_MONJI_GENZAI As String = "現在"

        '日付フォーマット指定
        Public Const NCJ_DATEFORMAT_NOZERO As String = "yyyy/M/d" '月・日をゼロ埋めしない日付書式
        ''' <summary>
        ''' Like NCJ_DATEFORMAT_NOZERO above, this uses single M and d, so the fifth day of the
        ''' third month prints as 3月5日. NCJ_DATEFORMAT_YYYY_MM_DD gives 03/05 for the same day. The
        ''' kanji are not .NET date specifiers and are copied as literals.
        ''' </summary>
        Public Const NCJ_DATEFORMAT_NGN As String = "yyyy年M月d日"
        ''' <summary>
        ''' Eight digits of fixed width with the most significant part first, so strings in this
        ''' form sort in the same order as the dates they encode. The next member extends this to 14
        ''' digits with 24-hour HH, mm and ss and keeps the same property.
        ''' </summary>
        Public Const NCJ_DATEFORMAT_YYYYMMDD As String = "yyyyMMdd"
        Public Const NCJ_DATEFORMAT_YYYYMMDDHHMMSS As String = "yyyyMMddHHmmss"


        ''' <summary>
        ''' String.Format joins three values with slashes; for example, 2, 3 and 4 give 2/3/4. No
        ''' padding is applied, so two-digit parts have to be padded beforehand, for example with
        ''' NCJ_PADDINGCHAR_0.
        ''' </summary>
        Public Const NCJ_STRING_FORMAT As String = "{0}/{1}/{2}"

        'Padding(ゼロ埋め)
        Public Const NCJ_PADDINGCHAR_0 As Char = "0"c

        '金額のFormat指定
        Public Const NCJ_KNGKFORMAT_NO_COMMA As String = "-##############0"
        ''' <summary>
        ''' Adds comma grouping. Both amount formats hold fifteen digit positions: fourteen # and
        ''' one 0 in NCJ_KNGKFORMAT_NO_COMMA, and five groups of three here.
        ''' </summary>
        Public Const NCJ_KNGKFORMAT_COMMA As String = "-###,###,###,###,##0"
        ''' <summary>
        ''' NCJ_KNGKFORMAT_FUGO_MAINASU further down is identical except that its second character
        ''' is - where this pattern has △. Those two characters are also held separately as
        ''' NCJ_FUGO_MAINASU and NCJ_FUGO_SANKAKU.
        ''' </summary>
        Public Const NCJ_KNGKFORMAT_FUGO As String = "+△-,.\,."

        '文字
        Public Const NCJ_MONJI_SHOKEI As String = "小　　計"
        ''' <summary>
        ''' Full-width spaces pad both labels to four characters, so 小計 and 合計 rows take the same
        ''' width. NCJ_CONST_GOUKEI further down is the unspaced 合計.
        ''' </summary>
        Public Const NCJ_MONJI_GOUKEI As String = "合　　計"
        ''' <summary>
        ''' Label 利益. NCJ_TK_REKI is the spaced, longer form.
        ''' </summary>
        Public Const NCJ_MONJI_REKI As String = "利益"

        '**************
        '各機能ボタンテキスト
        '**************
        '印刷（汎用）(全共通)
        Public Const NCJ_BUTTON_INSATU As String = "印刷"

        '半角/全角（汎用）(全共通)
        Public Const NCJ_BUTTON_KANJI As String = "半角/全角"

        '最新表示（汎用）(全共通)
        Public Const NCJ_BUTTON_SAISHINHYOJI As String = "最新表示"

        '削除（汎用）(全共通)
        Public Const NCJ_BUTTON_SAKUJO As String = "削除"

        '事例設定
        Public Const NCJ_BUTTON_JIREISETTEI As String = "事例設定"

        '事例参照
        Public Const NCJ_BUTTON_JIREISANSHO As String = "事例参照"

        '科目設定
        Public Const NCJ_BUTTON_KAMOKUSETTEI As String = "科目設定"

        '科目参照
        Public Const NCJ_BUTTON_KAMOKUSANSHO As String = "科目参照"

        '摘要設定
        Public Const NCJ_BUTTON_TEKIYOSETTEI As String = "摘要設定"

        '摘要参照
        Public Const NCJ_BUTTON_TEKIYOSANSHO As String = "摘要参照"

        '行編集（汎用）(全共通)
        Public Const NCJ_BUTTON_GYOHENSHU As String = "行編集"

        '検索条件（汎用）(全共通)
        Public Const NCJ_BUTTON_KENSAKUJOKEN As String = "検索条件"

        '複合仕訳（汎用）(全共通)
        Public Const NCJ_BUTTON_FUKUGOSHIWAKE As String = "複合仕訳"

        '登録（汎用）(全共通)
        Public Const NCJ_BUTTON_TOROKU = "登録"
        '確定（汎用）(全共通)
        Public Const NCJ_BUTTON_KAKUTE = "確定"
        'メニューへ
        Public Const NCJ_BUTTON_MENU = "メニューへ"
        '閉じる(全共通)
        Public Const NCJ_BUTTON_TOJIRU = "閉じる"

        '戻る(全共通)
        Public Const NCJ_BUTTON_MODORU = "戻る"
        'CSV
        Public Const NCJ_BUTTON_CSV = "ＣＳＶ出力"

        ''' <summary>
        ''' スペース　全角
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_ZKK_SPACE_1 As String = "　"

        ''' <summary>
        ''' スペース　半角
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_HKK_SPACE_1 As String = " "

        ''' <summary>
        ''' 左カッコ
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_LEFT_KAKKO As String = "("

        ''' <summary>
        ''' 右カッコ
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_RIGHT_KAKKO As String = ")"

        ''' <summary>
        ''' 記号　～
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_KIGO_HAKEI As String = "～"

        ''' <summary>
        ''' 日付の区切り文字
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_VIEW_DATE_SEPARATOR As String = "/"

        ''' <summary>
        ''' 文字列
        ''' </summary>
        ''' <remarks></remarks>
        Public Const NCJ_DAY_1 = "1"

        ''' <summary>
        ''' タイトル「消費税等区分計算書」
        ''' </summary>
        ''' <remarks>消費税等区分</remarks>
        Public Const NCJ_TITLE_SHZKBN As String = "消費税等区分計算書"

        ''' <summary>
        ''' タイトル「損益計算書」
        ''' </summary>
        ''' <remarks>損益計算書</remarks>
        Public Const NCJ_TITLE_SONEKI As String = "損益計算書"

        ''' <summary>
        ''' 文字列空白
        ''' </summary>
        ''' <remarks>空白</remarks>
        Public Const NCJ_BLANK As String = ""

        '****************
        '仕訳帳入力タイトル
        '****************
        ''' <summary>
        ''' 決算仕訳タイトル
        ''' </summary>
        ''' <remarks>決算仕訳</remarks>
        Public Const NCJ_KESSAN_SWKJR_SETTEI As String = "決算仕訳事例"

        ''' <summary>
        ''' 決算仕訳複合タイトル
        ''' </summary>
        ''' <remarks>決算仕訳複合</remarks>
        Public Const NCJ_KESSAN_SWKJR_SETTEI_FUKUGO As String = "決算仕訳事例（複合）"

        ''' <summary>
        ''' 日常仕訳タイトル
        ''' </summary>
        ''' <remarks>日常仕訳設定</remarks>
        Public Const NCJ_SWKJR_SETTEI As String = "日常仕訳事例設定"

        ''' <summary>
        ''' 日常仕訳複合タイトル
        ''' </summary>
        ''' <remarks>日常仕訳複合設定</remarks>
        Public Const NCJ_SWKJR_SETTEI_FUKUGO As String = "日常仕訳事例設定(複合)"

        '0:新規
        ''' <summary>
        ''' フォームの呼び出し元が新規登録であることを示すフラグ
        ''' </summary>
        ''' <remarks>『0：新規、1：既存、2：事例』</remarks>
        Public Const NCJ_FROM_GAMEN_INI_FLG_0 As String = "0"

        '1:既存
        ''' <summary>
        ''' フォームの呼び出し元が既存登録であることを示すフラグ
        ''' </summary>
        ''' <remarks>『0：新規、1：既存、2：事例』</remarks>
        Public Const NCJ_FROM_GAMEN_INI_FLG_1 As String = "1"
        '2:事例
        ''' <summary>
        ''' フォームの呼び出し元が事例登録であることを示すフラグ
        ''' </summary>
        ''' <remarks>『0：新規、1：既存、2：事例』</remarks>
        Public Const NCJ_FROM_GAMEN_INI_FLG_2 As String = "2"
        '3:複合
        ''' <summary>
        ''' フォームで複合ボタンが押されて事例参照の呼び出しが行われたことを示すフラグ
        ''' </summary>
        ''' <remarks>0：新規、1：既存、2：事例、3：複合事例</remarks>
        Public Const NCJ_FROM_GAMEN_INI_FLG_3 As String = "3"

        '****************************
        '印刷レイアウト用税区分TextBox
        '****************************
        Public Const NCJ_TBL_CELL_TBC_TAX_1 As String = "TbcTax1"
        ''' <summary>
        ''' Tax cells are "TbcTax" followed by 1 to 9. Only 8 and 9 also have header objects, named
        ''' HeaderTax8 and HeaderTax9, and those two headers are interleaved with the cells.
        ''' </summary>
        Public Const NCJ_TBL_CELL_TBC_TAX_2 As String = "TbcTax2"
        Public Const NCJ_TBL_CELL_TBC_TAX_3 As String = "TbcTax3"
        Public Const NCJ_TBL_CELL_TBC_TAX_4 As String = "TbcTax4"
        Public Const NCJ_TBL_CELL_TBC_TAX_5 As String = "TbcTax5"
        Public Const NCJ_TBL_CELL_TBC_TAX_6 As String = "TbcTax6"
        Public Const NCJ_TBL_CELL_TBC_TAX_7 As String = "TbcTax7"
        Public Const NCJ_TBL_HEADER_TBC_TAX_8 As String = "HeaderTax8"
        Public Const NCJ_TBL_CELL_TBC_TAX_8 As String = "TbcTax8"
        Public Const NCJ_TBL_HEADER_TBC_TAX_9 As String = "HeaderTax9"
        Public Const NCJ_TBL_CELL_TBC_TAX_9 As String = "TbcTax9"

        ''' <summary>
        ''' Each total name is the row name with Total inserted: TbcTax3 becomes TbcTotalTax3, and
        ''' TbcGk becomes TbcTotalGk.
        ''' </summary>
        Public Const NCJ_TBL_CELL_TBC_GK As String = "TbcGk"
        Public Const NCJ_TBL_CELL_TBC_TOTAL_TAX_1 As String = "TbcTotalTax1"
        Public Const NCJ_TBL_CELL_TBC_TOTAL_TAX_2 As String = "TbcTotalTax2"
        Public Const NCJ_TBL_CELL_TBC_TOTAL_TAX_3 As String = "TbcTotalTax3"
        Public Const NCJ_TBL_CELL_TBC_TOTAL_TAX_4 As String = "TbcTotalTax4"
        Public Const NCJ_TBL_CELL_TBC_TOTAL_TAX_5 As String = "TbcTotalTax5"
        Public Const NCJ_TBL_CELL_TBC_TOTAL_TAX_6 As String = "TbcTotalTax6"
        Public Const NCJ_TBL_CELL_TBC_TOTAL_TAX_7 As String = "TbcTotalTax7"
        Public Const NCJ_TBL_CELL_TBC_TOTAL_TAX_8 As String = "TbcTotalTax8"
        Public Const NCJ_TBL_CELL_TBC_TOTAL_TAX_9 As String = "TbcTotalTax9"
        Public Const NCJ_TBL_CELL_TBC_TOTAL_GK As String = "TbcTotalGk"

        '記号
        Public Const NCJ_KIGO_SMTK_LKK As String = "【"
        ''' <summary>
        ''' Lenticular brackets. Section headings such as NCJ_URAGGNKNB already contain them, so
        ''' wrapping those headings again would double the brackets.
        ''' </summary>
        Public Const NCJ_KIGO_SMTK_RKK As String = "】"
        ''' <summary>
        ''' The extension includes its dot. The NCJ_CSV_FILENAME_* members carry no extension and
        ''' get it by concatenation. NCJ_CSV_FILE_NM_IB01F and NCJ_SENK_INPUT_DATA already end in
        ''' .csv.
        ''' </summary>
        Public Const NCJ_KIGO_DOT_CSV As String = ".csv"

        ''' <summary>
        ''' Declared without As, so both members take the type of their literals, Integer. Total is
        ''' 3 and detail is 1.
        ''' </summary>
        Public Const NCJ_TSK_KBN_3 = 3 '合計
        Public Const NCJ_TSK_KBN_1 = 1 '明細


        ''' <summary>
        ''' Apportionment method codes. Code 2 has the caption NCJ_ANBN_KBN_BNSHU (分数), and code 1
        ''' is marked by the % sign, also held as NCJ_PERCENT.
        ''' </summary>
        Public Const NCJ_ANBN_KBN_1 As Integer = 1 '%
        Public Const NCJ_ANBN_KBN_2 As Integer = 2 '分数

        Public Const NCJ_ANBN_KBN_BNSHU As String = "分数" '分数

        '文字金額用特殊スペース
        Public Const NCJ_HKK_SPACE_3 As String = "   "

        '一般用の決算書、農業所得用決算書を判定するために使用
        Public Const NCJ_KMK_MAIN_CD_001 As String = "001"
        ''' <summary>
        ''' Main account codes kept as zero-padded three-character strings. "001" and "1" are
        ''' different strings, so compare with string equality. A numeric conversion drops the
        ''' leading zeros.
        ''' </summary>
        Public Const NCJ_KMK_MAIN_CD_002 As String = "002"
        Public Const NCJ_KMK_MAIN_CD_003 As String = "003"
        Public Const NCJ_KMK_MAIN_CD_004 As String = "004"
        Public Const NCJ_KMK_MAIN_CD_005 As String = "005"
        Public Const NCJ_KMK_MAIN_CD_006 As String = "006"
        Public Const NCJ_KMK_MAIN_CD_007 As String = "007"
        Public Const NCJ_KMK_MAIN_CD_008 As String = "008"
        Public Const NCJ_KMK_MAIN_CD_009 As String = "009"
        Public Const NCJ_KMK_MAIN_CD_010 As String = "010"

        ''' <summary>
        ''' These fifteen 6xx codes are the same strings, in the same order, as NCJ_SZ_KMK_CD_01 to
        ''' NCJ_SZ_KMK_CD_15. For example, NCJ_SZ_KMK_CD_04 is 605 and NCJ_SZ_KMK_CD_05 is 609, so
        ''' the numbered series does not follow consecutive codes.
        ''' </summary>
        Public Const NCJ_KMK_MAIN_CD_601 As String = "601"
        Public Const NCJ_KMK_MAIN_CD_602 As String = "602"
        Public Const NCJ_KMK_MAIN_CD_603 As String = "603"
        Public Const NCJ_KMK_MAIN_CD_605 As String = "605"
        Public Const NCJ_KMK_MAIN_CD_609 As String = "609"
        Public Const NCJ_KMK_MAIN_CD_610 As String = "610"
        Public Const NCJ_KMK_MAIN_CD_611 As String = "611"
        Public Const NCJ_KMK_MAIN_CD_612 As String = "612"
        Public Const NCJ_KMK_MAIN_CD_613 As String = "613"
        Public Const NCJ_KMK_MAIN_CD_614 As String = "614"
        Public Const NCJ_KMK_MAIN_CD_615 As String = "615"
        Public Const NCJ_KMK_MAIN_CD_616 As String = "616"
        Public Const NCJ_KMK_MAIN_CD_617 As String = "617"
        Public Const NCJ_KMK_MAIN_CD_618 As String = "618"
        Public Const NCJ_KMK_MAIN_CD_619 As String = "619"

        '集計期間
        Public Const NCJ_IF_STK_TERM_FROM As String = "StkTermFrom"
        ''' <summary>
        ''' Property names for the totalling period bounds. NCJ_IF_SONEKI_TAISYAKU_KBN below is the
        ''' property that selects split totals.
        ''' </summary>
        Public Const NCJ_IF_STK_TERM_TO As String = "StkTermTo"
        '損益科目と貸借科目とに分けた合計額の再表示
        Public Const NCJ_IF_SONEKI_TAISYAKU_KBN As String = "SonekiTaisyakuKbn"


        '損益計算書科目判定用開始科目コード
        Public Const NCJ_SONEKI_KAISI_KMKCD As Integer = 400
        '計
        Public Const NCJ_MONJI_KEI As String = "計"

        ''' <summary>
        ''' Sum-row captions. The full-width space separates the group name from 計, which is also
        ''' held alone as NCJ_MONJI_KEI.
        ''' </summary>
        Public Const NCJ_TAISHAKUKAMOKU_KEI As String = "貸借科目　計"
        Public Const NCJ_SONEKIKAMOKU_KEI As String = "損益科目　計"

        '補助科目有無区分
        Public Const NCJ_HJKMKUMUKBN_1 As String = "1"

        '売上原価の部
        Public Const NCJ_URAGGNKNB As String = "【売上原価　の　部】"

        '売上原価の部 計
        Public Const NCJ_URAGGNKNB_KI As String = "売上原価の部　計"

        '経費の部
        Public Const NCJ_KIHNB As String = "【経　費　の　部】"

        '経費の部 計
        Public Const NCJ_KIHNB_KI As String = "経費の部　計"

        '不動産経費の部
        Public Const NCJ_FTSN_KIHNB As String = "【不動産経費の部】"
        '不動産経費の部 計
        Public Const NCJ_FTSN_KIHNB_KI As String = "不動産経費の部　計"

        '農業経費の部
        Public Const NCJ_NGY_KIHNB As String = "【農業経費の部】"
        '農業経費の部 計
        Public Const NCJ_NGY_KIHNB_KI As String = "農業経費の部　計"

        '収入の部
        Public Const NCJ_SYNYNB As String = "【収　入　の　部】"
        '収入の部 計
        Public Const NCJ_SYNYNB_KI As String = "収入の部　計"

        '不動産収入の部
        Public Const NCJ_FTSN_SYNYNB As String = "【不動産収入の部】"
        '不動産収入の部 計
        Public Const NCJ_FTSN_SYNYNB_KI As String = "不動産収入の部　計"

        '農業収入の部
        Public Const NCJ_NGY_SYNYNB As String = "【農業収入の部】"
        '農業収入の部 計
        Public Const NCJ_NGY_SYNYNB_KI As String = "農業収入の部　計"

        '資産の部
        Public Const NCJ_KTI_SSNB As String = "【資　産　の　部】"
        '資産の部 計
        Public Const NCJ_KTI_SSNB_KI As String = "資産の部　計"

        '負債の部
        Public Const NCJ_KTI_FSINB As String = "【負　債　の　部】"
        '負債の部 計
        Public Const NCJ_KTI_FSINB_KI As String = "負債の部　計"

        '資本の部
        Public Const NCJ_KTI_SHNNB As String = "【資　本　の　部】"
        '資本の部 計
        Public Const NCJ_KTI_SHNNB_KI As String = "資本の部　計"
        '負債・資本の部 計
        Public Const NCJ_KTI_FSI_SHN_BKI As String = "負債・資本の部　計"

        '損益計算書科目
        Public Const NCJ_SONEKI_KSS_KMK As String = "損益計算書科目"
        '貸借対照表科目
        Public Const NCJ_TSK_TSHY_KMK As String = "貸借対照表科目"


        '付帯情報区分
        Public Const NCJ_FTIJHKBN_1 As Integer = 1
        ''' <summary>
        ''' Attached-information kinds 1 to 4. NCJ_FTI_JH_KBN further down holds the caption for
        ''' this field.
        ''' </summary>
        Public Const NCJ_FTIJHKBN_2 As Integer = 2
        Public Const NCJ_FTIJHKBN_3 As Integer = 3
        Public Const NCJ_FTIJHKBN_4 As Integer = 4

        '当期利益
        Public Const NCJ_TK_REKI As String = "当　期　利　益"

        '合計
        Public Const NCJ_GOUKEI As String = "合　計"

        '行スタイル
        Public Const NCJ_ROWSTYLE_CLASSHEADER As String = "RowsClassHeader"
        ''' <summary>
        ''' Row style names, matched by string against styles defined elsewhere. Their spelling
        ''' varies between Row and Rows, and each value must be kept exactly as written.
        ''' </summary>
        Public Const NCJ_ROWSTYLE_CELLSTYLE2 As String = "RowCellStyle2"
        Public Const NCJ_ROWSTYLE_CELLSTYLE_MAINKMK As String = "RowCellStyleMainKmk"
        Public Const NCJ_ROWSTYLE_BG01_DEFAULT_CELLSTYLE As String = "RowsDefaultCellStyle1"
        Public Const NCJ_ROWSTYLE_BG01_GEKKEI_CELLSTYLE As String = "RowsGekkeiCellStyle"
        Public Const NCJ_ROWSTYLE_DEFAULT_CELLSTYLE2 As String = "RowsDefaultCellStyle2"

        'CSVタイトル
        Public Const NCJ_CSV_TITLE_SONEKI As String = "《損益計算書》"
        ''' <summary>
        ''' The CSV section titles already carry 《》. Wrapping them with NCJ_PRINT_TITLE_KAKKO_LEFT
        ''' and NCJ_PRINT_TITLE_KAKKO_RIGHT would double those marks.
        ''' </summary>
        Public Const NCJ_CSV_TITLE_TSYAKU_TAISYO As String = "《貸借対照表》"

        ''' <summary>
        ''' Comparison-table titles. NCJ_CSV_FILENAME_NJTH and NCJ_CSV_FILENAME_GJTH below hold the
        ''' same text for use as file names.
        ''' </summary>
        Public Const NCJ_CSV_TITLE_NJTH As String = "年次対比"
        Public Const NCJ_CSV_TITLE_GJTH As String = "月次対比"
        'CSVファイル名
        Public Const NCJ_CSV_FILENAME_TSKTS As String = "貸借対照表"
        ''' <summary>
        ''' Base file names without extension. Append NCJ_KIGO_DOT_CSV to get, for example,
        ''' 年次対比.csv.
        ''' </summary>
        Public Const NCJ_CSV_FILENAME_NJTH As String = "年次対比"
        Public Const NCJ_CSV_FILENAME_GJTH As String = "月次対比"

        '年次対比表、月次対比表 単位：円
        Public Const NCJ_CSV_TITLE_TANI_EN As String = "(単位：円)"
        '年次対比表、月次対比表 金額
        Public Const NCJ_CSV_TITLE_KGK As String = "金　額"

        '入力補助科目区分の定数項目
        Public Const NCJ_NYRKKHHJKMKHJ_KBN_1 As Integer = 1 '補助科目なし
        ''' <summary>
        ''' Input sub-account kinds: 1 for none, 2 for present. They share values with the next pair
        ''' but belong to a different field.
        ''' </summary>
        Public Const NCJ_NYRKKHHJKMKHJ_KBN_2 As Integer = 2 '補助科目あり

        ''' <summary>
        ''' A second 1 and 2 pair for the journal-pattern side. Its values cannot be told apart from
        ''' the pair above by number alone.
        ''' </summary>
        Public Const NCJ_NYRKKHSWKJRHJ_KBN_1 As Integer = 1
        Public Const NCJ_NYRKKHSWKJRHJ_KBN_2 As Integer = 2

        'テーブルフレームの「右」「左」データ判定のための区分
        Public Const NCJ_RL_KBN_R As String = "R"
        ''' <summary>
        ''' Side letters, which also form the suffix of the L and R cell names. For example,
        ''' "LbcKgk" &amp; NCJ_RL_KBN_R gives LbcKgkR.
        ''' </summary>
        Public Const NCJ_RL_KBN_L As String = "L"

        'DG01年次対比表モード
        Public Const NCJ_TH_DISPLAY_KBN_1 As Integer = 1
        ''' <summary>
        ''' Five display modes, numbered 1 to 5, for the year comparison screen.
        ''' </summary>
        Public Const NCJ_TH_DISPLAY_KBN_2 As Integer = 2
        Public Const NCJ_TH_DISPLAY_KBN_3 As Integer = 3
        Public Const NCJ_TH_DISPLAY_KBN_4 As Integer = 4
        Public Const NCJ_TH_DISPLAY_KBN_5 As Integer = 5

        'コード区分
        Public Const NCJ_CODE_KBN_001 As String = "001"
        ''' <summary>
        ''' Code kinds as zero-padded three-character strings. Each member's suffix equals its
        ''' value, so NCJ_CODE_KBN_017 is "017".
        ''' </summary>
        Public Const NCJ_CODE_KBN_003 As String = "003"
        Public Const NCJ_CODE_KBN_004 As String = "004"
        Public Const NCJ_CODE_KBN_005 As String = "005"
        Public Const NCJ_CODE_KBN_006 As String = "006"
        Public Const NCJ_CODE_KBN_007 As String = "007"
        Public Const NCJ_CODE_KBN_008 As String = "008"
        Public Const NCJ_CODE_KBN_009 As String = "009"
        Public Const NCJ_CODE_KBN_010 As String = "010"
        Public Const NCJ_CODE_KBN_011 As String = "011"
        Public Const NCJ_CODE_KBN_012 As String = "012"
        Public Const NCJ_CODE_KBN_013 As String = "013"
        Public Const NCJ_CODE_KBN_014 As String = "014"
        Public Const NCJ_CODE_KBN_017 As String = "017"
        Public Const NCJ_CODE_KBN_019 As String = "019"
        Public Const NCJ_CODE_KBN_020 As String = "020"

        ''' <summary>
        ''' Two-value kind numbered from 1.
        ''' </summary>
        Public Const NCJ_GMU_KBN_1 As Integer = 1
        Public Const NCJ_GMU_KBN_2 As Integer = 2


        ''' <summary>
        ''' NCJ_PWD further down holds the same "*" under another name.
        ''' </summary>
        Public Const NCJ_HOSI As String = "*"
        Public Const NCJ_KEIGEN As String = "軽"
        ''' <summary>
        ''' The strings "0" and "1" also appear as NCJ_MONJI_ZERO, NCJ_MONJI_ONE,
        ''' NCJ_CONVERT_COUNT_ZERO and NCJ_CONVERT_COUNT_ONE, so any of these gives equal text.
        ''' </summary>
        Public Const NCJ_ZERO As String = "0"
        Public Const NCJ_ONE As String = "1"


        '通常行
        Public Const NCJ_ROW_STYLE_COMMON As String = "1"
        '合計行
        Public Const NCJ_ROW_STYLE_TOTAL As String = "7"

        ''' <summary>
        ''' Capitalised property names. NCJ_OUT_CD_PROPERTY and NCJ_IN_CD_PROPERTY above are the
        ''' lower-case forms.
        ''' </summary>
        Public Const NCJ_OUT_CD As String = "Out_cd"
        Public Const NCJ_IN_CD As String = "In_cd"

        ''' <summary>
        ''' Captions for the start of the selected period, split into year, month and day so that a
        ''' check can name the exact part that failed.
        ''' </summary>
        Public Const NCJ_STKKN_STR_Y As String = "選択期間の開始年"
        Public Const NCJ_STKKN_STR_M As String = "選択期間の開始月"
        Public Const NCJ_STKKN_STR_D As String = "選択期間の開始日"

        Public Const NCJ_STKKN_END_Y As String = "選択期間の終了年"
        Public Const NCJ_STKKN_END_M As String = "選択期間の終了月"
        Public Const NCJ_STKKN_END_D As String = "選択期間の終了日"

        ''' <summary>
        ''' Whole-date captions for the period start and end. They are used when both parts are
        ''' valid separately but the date as a whole is not.
        ''' </summary>
        Public Const NCJ_STKKN_STR_DATE As String = "選択期間の開始年月日"
        Public Const NCJ_STKKN_END_DATE As String = "選択期間の終了年月日"

        '出納帳 勘定科目による帳票タイトル
        Public Const NCJ_BC01_GAMEN_MEI_GKSTT As String = "現金出納帳"
        ''' <summary>
        ''' Ledger titles. NCJ_CNT_BC01_* further down holds the same five texts for the menu.
        ''' </summary>
        Public Const NCJ_BC01_GAMEN_MEI_FTYKSTT As String = "普通預金出納帳"
        Public Const NCJ_BC01_GAMEN_MEI_TZYKSTT As String = "当座預金出納帳"
        Public Const NCJ_BC01_GAMEN_MEI_UKT As String = "売掛帳"
        Public Const NCJ_BC01_GAMEN_MEI_KKT As String = "買掛帳"

        'クリック時処理区分
        Public Const NCJ_FSK_KBN_1 As Integer = 1
        ''' <summary>
        ''' Click-handling kinds 1 to 3.
        ''' </summary>
        Public Const NCJ_FSK_KBN_2 As Integer = 2
        Public Const NCJ_FSK_KBN_3 As Integer = 3

        '勘定科目の画面ID
        Public Const NCJ_KMK_GAMEN_ID_100 As String = "BC01_現金出納帳"
        ''' <summary>
        ''' Each screen ID is "BC01_" followed by a ledger title, so "BC01_" &amp;
        ''' NCJ_BC01_GAMEN_MEI_GKSTT equals NCJ_KMK_GAMEN_ID_100. The suffixes follow account codes:
        ''' 101 goes with the 当座 title and 102 with the 普通 title, the reverse of the order in which
        ''' those titles are listed above.
        ''' </summary>
        Public Const NCJ_KMK_GAMEN_ID_101 As String = "BC01_当座預金出納帳"
        Public Const NCJ_KMK_GAMEN_ID_102 As String = "BC01_普通預金出納帳"
        Public Const NCJ_KMK_GAMEN_ID_107 As String = "BC01_売掛帳"
        Public Const NCJ_KMK_GAMEN_ID_201 As String = "BC01_買掛帳"

        ''' <summary>
        ''' Account codes as strings. NCJ_KMK_CD_400 is "400", while NCJ_SONEKI_KAISI_KMKCD holds
        ''' 400 as an Integer, so comparing the two needs a conversion.
        ''' </summary>
        Public Const NCJ_KMK_CD_100 As String = "100"
        Public Const NCJ_KMK_CD_101 As String = "101"
        Public Const NCJ_KMK_CD_102 As String = "102"
        Public Const NCJ_KMK_CD_107 As String = "107"
        Public Const NCJ_KMK_CD_201 As String = "201"
        Public Const NCJ_KMK_CD_112 As String = "112"
        Public Const NCJ_KMK_CD_300 As String = "300"
        Public Const NCJ_KMK_CD_400 As String = "400"
        Public Const NCJ_KMK_CD_280 As String = "280"
        Public Const NCJ_KMK_CD_191 As String = "191"

        '月別　合計残高試算表　月タイトル
        Public Const NCJ_CB02_TITLE_MONTH1 As String = "１　　月"
        ''' <summary>
        ''' Month headings use full-width digits followed by two full-width spaces, so 10 to 12 are
        ''' one character longer than 1 to 9.
        ''' </summary>
        Public Const NCJ_CB02_TITLE_MONTH2 As String = "２　　月"
        Public Const NCJ_CB02_TITLE_MONTH3 As String = "３　　月"
        Public Const NCJ_CB02_TITLE_MONTH4 As String = "４　　月"
        Public Const NCJ_CB02_TITLE_MONTH5 As String = "５　　月"
        Public Const NCJ_CB02_TITLE_MONTH6 As String = "６　　月"
        Public Const NCJ_CB02_TITLE_MONTH7 As String = "７　　月"
        Public Const NCJ_CB02_TITLE_MONTH8 As String = "８　　月"
        Public Const NCJ_CB02_TITLE_MONTH9 As String = "９　　月"
        Public Const NCJ_CB02_TITLE_MONTH10 As String = "１０　　月"
        Public Const NCJ_CB02_TITLE_MONTH11 As String = "１１　　月"
        Public Const NCJ_CB02_TITLE_MONTH12 As String = "１２　　月"

        'GetResultString(検索件数)の値
        Public Const NCJ_SEARCH_COUNT_0 As Integer = 0
        ''' <summary>
        ''' Result-count values 0 and 1.
        ''' </summary>
        Public Const NCJ_SEARCH_COUNT_1 As Integer = 1

        ''' <summary>
        ''' Three differently named flags take the values 1, 2 and 3, one each.
        ''' </summary>
        Public Const NCJ_KMK_FLAG_1 As Integer = 1
        Public Const NCJ_SKJ_FLAG_2 As Integer = 2
        Public Const NCJ_ELSE_FLAG_3 As Integer = 3

        ''' <summary>
        ''' Another 1 to 3 series that is unrelated to NCJ_FSK_CODE_* below despite having the same
        ''' values.
        ''' </summary>
        Public Const NCJ_KS_KBN_1 As Integer = 1
        Public Const NCJ_KS_KBN_2 As Integer = 2
        Public Const NCJ_KS_KBN_3 As Integer = 3

        Public Const NCJ_FSK_CODE_1 As Integer = 1
        Public Const NCJ_FSK_CODE_2 As Integer = 2
        Public Const NCJ_FSK_CODE_3 As Integer = 3

        '************************
        '行編集テンプレート 部品名称 取引詳細
        '***********************
        Public Const NCJ_TBL_CELL_CMC_TRHK_BR_MEI As String = "CmcTrhkBrMei" '取引の分類名
        ''' <summary>
        ''' Combo cells for trade category, content and detail. Their captions are NCJ_MSG_TRHK_BR
        ''' and NCJ_MSG_TRHK_NY.
        ''' </summary>
        Public Const NCJ_TBL_CELL_CMC_TRHK_NY_MEI As String = "CmcTrhkNyMei" '取引の内容名
        Public Const NCJ_TBL_CELL_CMC_TRHK_DTL_MEI As String = "CmcTrhkDtlMei" '取引内容詳細名

        ''' <summary>
        ''' Voucher number and date cells. The date is split into separate year, month and day text
        ''' cells.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_NO As String = "LbcNo"
        Public Const NCJ_TBL_CELL_TBC_DENPDATEYEAR As String = "TbcDenpdateYear" '伝票日付(年)
        Public Const NCJ_TBL_CELL_TBC_DENPDATEMONTH As String = "TbcDenpdateMonth" '伝票日付(月)
        Public Const NCJ_TBL_CELL_TBC_DENPDATEDAY As String = "TbcDenpdateDay" '伝票日付(日)
        Public Const NCJ_TBL_CELL_TBC_DENPNO As String = "TbcDenpNo" '伝票番号
        Public Const NCJ_TBL_CELL_LBC_DENPSU As String = "LbcDenpsu" '伝票数
        Public Const NCJ_TBL_CELL_LBC_SUM_NAME As String = "LbcSumName" '名称
        Public Const NCJ_TBL_CELL_CMC_KMK_CD As String = "CmcKmkCd" '科目コード

        ''' <summary>
        ''' Debit and credit code combo cells and their name labels, in debit-then-credit order.
        ''' </summary>
        Public Const NCJ_TBL_CELL_CMC_KRKT_KMK_CD As String = "CmcKrktKmkCd" '借方科目コード
        Public Const NCJ_TBL_CELL_LBC_KRKT_KMK_MEI As String = "LbcKrktKmkMei" '借方科目名
        Public Const NCJ_TBL_CELL_CMC_KSKT_KMK_CD As String = "CmcKsktKmkCd" '貸方科目コード
        Public Const NCJ_TBL_CELL_LBC_KSKT_KMK_MEI As String = "LbcKsktKmkMei" '貸方科目名

        ''' <summary>
        ''' Each money field has both an Lbc label and a Tbc text cell. The total labels insert
        ''' Total after the prefix.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_KRKT_MONEY As String = "LbcKrktMoney" '借方金額
        Public Const NCJ_TBL_CELL_TBC_KRKT_MONEY As String = "TbcKrktMoney" '借方金額
        Public Const NCJ_TBL_CELL_LBC_TOTAL_KRKT_MONEY As String = "LbcTotalKrktMoney"
        Public Const NCJ_TBL_CELL_LBC_TOTAL_KSKT_MONEY As String = "LbcTotalKsktMoney"
        Public Const NCJ_TBL_CELL_LBC_KSKT_MONEY As String = "LbcKsktMoney" '貸方金額
        Public Const NCJ_TBL_CELL_TBC_KSKT_MONEY As String = "TbcKsktMoney" '貸方金額

        ''' <summary>
        ''' Tax category combos for debit, credit and a side-neutral field, followed by the
        ''' sub-account code and name labels for each side.
        ''' </summary>
        Public Const NCJ_TBL_CELL_CMC_KRKT_ZEI_KBN As String = "CmcKrktZeiKbn" '借方消費税区分
        Public Const NCJ_TBL_CELL_CMC_ZEI_KBN As String = "CmcZeiKbn" '消費税区分
        Public Const NCJ_TBL_CELL_CMC_KSKT_ZEI_KBN As String = "CmcKsktZeiKbn" '貸方消費税区分
        Public Const NCJ_TBL_CELL_LBC_KRKT_HJ_KMK_CD As String = "LbcKrktHjKmkCd" '借方補助科目コード
        Public Const NCJ_TBL_CELL_LBC_KSKT_HJ_KMK_CD As String = "LbcKsktHjKmkCd" '貸方補助科目コード
        Public Const NCJ_TBL_CELL_LBC_KRKT_HJ_KMK_MEI As String = "LbcKrktHjKmkMei" '借方補助科目名称
        Public Const NCJ_TBL_CELL_LBC_KSKT_HJ_KMK_MEI As String = "LbcKsktHjKmkMei" '貸方補助科目名称
        ''' <summary>
        ''' Summary label name.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_SUMMARY As String = "LbcSummary"

        ''' <summary>
        ''' Running-balance label name.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_SSHK_ZNDK As String = "LbcSshkZndk"

        ''' <summary>
        ''' Generic code and name labels.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_CODE As String = "LbcCode"
        Public Const NCJ_TBL_CELL_LBC_NAME As String = "LbcName"

        ''' <summary>
        ''' Compound-kind label name. The values it shows are NCJ_FKG_KBN_TNIT and NCJ_FKG_KBN_FUKG.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_FKG_KBN As String = "LbcFkgKbn"

        '摘要選択
        Public Const NCJ_TKY_SELECT_BEFORE As Integer = 1
        ''' <summary>
        ''' Summary selection values 1 and 2.
        ''' </summary>
        Public Const NCJ_TKY_SELECT_ELSE As Integer = 2

        ' システム終了メッセージ
        Public Const NCJ_APP_END_MESSAGE As String = "アプリケーションを終了しますか？"

        '取引の分類
        Public Const NCJ_MSG_TRHK_BR As String = "取引の分類"
        '取引の内容
        Public Const NCJ_MSG_TRHK_NY As String = "取引の内容"

        ' 業務名称
        Public Const NCJ_MSG_JIMU_LOGOUT As String = "ログアウト"
        ''' <summary>
        ''' Task names shown with log or progress text, each a plain caption.
        ''' </summary>
        Public Const NCJ_MSG_JIMU_LOGIN As String = "ログイン"
        Public Const NCJ_MSG_JIMU_SUB As String = "サブ業務"
        Public Const NCJ_MSG_JIMU_PRINT As String = "減価償却一括印刷"
        Public Const NCJ_MSG_JIMU_KRKS As String = "翌年への繰越（一括）"

        ' かっこ
        Public Const NCJ_MSG_BRACE_LEFT As String = "["
        ''' <summary>
        ''' The same square brackets that appear inside NCJ_KNJKMK_MEI_FORMAT_STRING, held
        ''' separately for direct concatenation.
        ''' </summary>
        Public Const NCJ_MSG_BRACE_RIGHT As String = "]"

        ''' <summary>
        ''' Business-type menu kind value 1.
        ''' </summary>
        Public Const NCJ_GYSH_MENU_KBN_1 As Integer = 1


        '"CSVファイルの出力先フォルダの指定"における定数
        Public Const NCJ_FL01_FILTER As String = "CSVファイル(*.csv)|*.csv"
        ''' <summary>
        ''' The filter on the line above follows the FileDialog.Filter form of description|pattern,
        ''' so it offers only the *.csv pattern.
        ''' </summary>
        Public Const NCJ_FL01_TITLE As String = "CSVファイルの出力先フォルダの指定"

        ''' <summary>
        ''' Upper limit of 999 entries.
        ''' </summary>
        Public Const NCJ_MAX_MNNYRYK_COUNT As Integer = 999

        ''' <summary>
        ''' Process or program name string.
        ''' </summary>
        Public Const NCJ_NOTEPAD As String = "Notepad"

        'LAB10 1ページあたりの出力件数(Integer)
        Public Const NCJ_LAB10_RECORD_COUNT_PER_PAGE As Integer = 24
        'LAB07 1ページあたりの出力件数(Integer)
        Public Const NCJ_LAB07_RECORD_COUNT_PER_PAGE As Integer = 24

        ''' <summary>
        ''' Summary label name.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_TKY As String = "LbcTky"

        ''' <summary>
        ''' Compound kinds: single is 1 and compound is 2. NCJ_TANITSU_SWK and NCJ_FUKUGO_SWK
        ''' further down are the matching captions.
        ''' </summary>
        Public Const NCJ_FKG_KBN_TNIT As Integer = 1
        Public Const NCJ_FKG_KBN_FUKG As Integer = 2

        '''''-----------------------------------
        '''''Swk_kbn区分定数
        '''''-----------------------------------
        Public Const NCJ_SWK_KBN_NCJ As Integer = 1 '日常仕訳
        ''' <summary>
        ''' Journal kinds. NCJ_SWK_KBN_KSNNGSG and NCJ_SWK_KBN_KSNNGKG further down repeat the
        ''' values 3 and 4.
        ''' </summary>
        Public Const NCJ_SWK_KBN_KSN As Integer = 2 '決算整理仕訳
        Public Const NCJ_SWK_KBN_NOGYSNG As Integer = 3
        Public Const NCJ_SWK_KBN_NOGYKNG As Integer = 4

        '''''-----------------------------------
        '''''会社名表示　表示文字列
        '''''-----------------------------------
        Public Const NCJ_KK_HB_SS As String = "企　　　画：サンプル協議会" + vbCrLf + "販売・製作：サンプル工房"

        '''''-----------------------------------
        '''''フォーム・モード定数
        '''''-----------------------------------
        Public Const NCJ_FORM_LOAD As Integer = 1
        ''' <summary>
        ''' Form modes: load is 1 and search is 2.
        ''' </summary>
        Public Const NCJ_SEARCH As Integer = 2

        ''' <summary>
        ''' Further row-template names, including separate debit and credit tax labels. Both the
        ''' icon names and the label names must match the template controls exactly.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_KWD_MEI As String = "LbcKwdMei"
        Public Const NCJ_TBL_CELL_LBC_KKRKT_Z_KBN As String = "LbcKkrktZKbn"
        Public Const NCJ_TBL_CELL_LBC_KRKT_KMK_CD As String = "LbcKrktKmkCd"
        Public Const NCJ_TBL_CELL_LBC_KSKT_KMK_CD As String = "LbcKsktKmkCd"
        Public Const NCJ_TBL_CELL_LBC_KSKT_Z_KBN As String = "LbcKsktZKbn"
        Public Const NCJ_TBL_CELL_LBC_TKY_MEI As String = "LbcTkyMei"
        ''' <summary>
        ''' Half-width colon. NCJ_KRN is the full-width form, and the two are different characters.
        ''' </summary>
        Public Const NCJ_COLON As String = ":"
        Public Const NCJ_TBL_CELL_IMC_KMKKBU_ICON As String = "ImcKmkkbuIcon"
        Public Const NCJ_TBL_CELL_IMC_ALLITEMS_ICON As String = "ImcAllitemsIcon"

        ''' <summary>
        ''' Two mode values with different name stems: 1 for used accounts and 2 for sub-accounts.
        ''' </summary>
        Public Const NCJ_SY_KMK_MODE_KBN_1 As Integer = 1
        Public Const NCJ_HJ_KMK_MODE_KBN_2 As Integer = 2

        ''' <summary>
        ''' Hidden number label name.
        ''' </summary>
        Public Const NCJ_TBL_CELL_HIDE_NO As String = "LbcHideNo"

        ''' <summary>
        ''' Tbc and Cmc versions of keyword, tax and summary fields, parallel to the Lbc labels
        ''' above.
        ''' </summary>
        Public Const NCJ_TBL_CELL_TBC_KWD_MEI As String = "TbcKwdMei"
        Public Const NCJ_TBL_CELL_CMC_KRKT_Z_KBN As String = "CmcKrktZKbn"
        Public Const NCJ_TBL_CELL_CMC_KSKT_Z_KBN As String = "CmcKsktZKbn"
        Public Const NCJ_TBL_CELL_TBC_TKY_MEI As String = "TbcTkyMei"
        Public Const NCJ_TBL_CELL_TBC_TKYKB_MEI As String = "TbcTkyKbMei"
        Public Const NCJ_TBL_CELL_TBC_HJ_KMK_CD As String = "TbcHjKmkCd" '補助科目コード

        ''' <summary>
        ''' Text-cell names for the sub-account codes on the debit and credit sides.
        ''' </summary>
        Public Const NCJ_TBL_CELL_TBC_KRKT_HJ_KMK_CD As String = "TbcKrktHjKmkCd" '借方補助科目コード
        Public Const NCJ_TBL_CELL_TBC_KSKT_HJ_KMK_CD As String = "TbcKsktHjKmkCd" '貸方補助科目コード

        '''''-----------------------------------
        '''''期間
        '''''-----------------------------------
        Public Const NCJ_KKN1_ENDDATE As String = "期間１の終了年月日"
        ''' <summary>
        ''' Captions for three comparison periods. Each end caption is listed before its start
        ''' caption.
        ''' </summary>
        Public Const NCJ_KKN1_STRDATE As String = "期間１の開始年月日"

        Public Const NCJ_KKN2_ENDDATE As String = "期間２の終了年月日"
        Public Const NCJ_KKN2_STRDATE As String = "期間２の開始年月日"

        Public Const NCJ_KKN3_ENDDATE As String = "期間３の終了年月日"
        Public Const NCJ_KKN3_STRDATE As String = "期間３の開始年月日"

        ''' <summary>
        ''' Period and column captions.
        ''' </summary>
        Public Const NCJ_KKN1 As String = "期間１"
        Public Const NCJ_KKN2 As String = "期間２"
        Public Const NCJ_KKN3 As String = "期間３"
        Public Const NCJ_KAMOKU As String = "科　目"
        Public Const NCJ_NICHIJYOU As String = "日常"
        ''' <summary>
        ''' Same values 3 and 4 as NCJ_SWK_KBN_NOGYSNG and NCJ_SWK_KBN_NOGYKNG above. In a Select
        ''' Case listing both names, only the first matching case runs.
        ''' </summary>
        Public Const NCJ_SWK_KBN_KSNNGSG As Integer = 3 '決算整理仕訳(農業所得用)
        Public Const NCJ_SWK_KBN_KSNNGKG As Integer = 4 '決算整理仕訳(農業兼業所得用)

        '当期首の日付設定区分
        Public Const NCJ_TNDSHHIZ_KBN_1 As Integer = 1
        ''' <summary>
        ''' Kinds 1 and 2 for how the start date of the current period is set.
        ''' </summary>
        Public Const NCJ_TNDSHHIZ_KBN_2 As Integer = 2

        ''' <summary>
        ''' Upper limit of 999 journal patterns.
        ''' </summary>
        Public Const NCJ_MAX_SWKJR_COUNT As Integer = 999

        ''' <summary>
        ''' Text-object name for printing the journal kind.
        ''' </summary>
        Public Const NCJ_TXT_PRINT_SWK_KBN As String = "TxtPrintSwkKbn"

        '消費税等区分
        Public Const NCJ_SHHZ_KBN_1 As Integer = 1
        ''' <summary>
        ''' Consumption tax kinds 1 and 2.
        ''' </summary>
        Public Const NCJ_SHHZ_KBN_2 As Integer = 2

        ''' <summary>
        ''' Notice shown when journal data exists.
        ''' </summary>
        Public Const NCJ_IH01_COMMENT_SWK As String = "※仕訳データが入力されているため、会計期間の変更は行えません"
        ''' <summary>
        ''' vbCrLf is itself a constant, so this concatenation is still a constant expression. The
        ''' second line starts with a full-width space to indent it.
        ''' </summary>
        Public Const NCJ_IH01_COMMENT_GNKSSN As String = "※減価償却資産データが入力されているため、" + vbCrLf + "　会計期間の変更は行えません"

        ''' <summary>
        ''' Captions for the start of the accounting period.
        ''' </summary>
        Public Const NCJ_KAIKKKNSTR_M As String = "会計期間の開始月"
        Public Const NCJ_KAIKKKNSTR_D As String = "会計期間の開始日"
        Public Const NCJ_KAIKKKNSTR_DATE As String = "会計期間の年月日"

        ''' <summary>
        ''' Password and confirmation captions for input messages.
        ''' </summary>
        Public Const NCJ_PASSWORD As String = "パスワード"
        Public Const NCJ_PASSWORD_CONFORM As String = "パスワードの確認"
        Public Const NCJ_TEKIYOU As String = "摘要"

        '業務名
        Public Const NCJ_GYOUMUMEI_01 As String = "振替伝票入力"
        ''' <summary>
        ''' Task names. NCJ_GYOUMUMEI_01, 02 and 09 hold the same text as NCJ_FURIDEN_NYURYOKU,
        ''' NCJ_SWKCHO and NCJ_KESSAN_SHIWAKE_NYURYOKU respectively.
        ''' </summary>
        Public Const NCJ_GYOUMUMEI_02 As String = "仕訳帳"
        Public Const NCJ_GYOUMUMEI_03 As String = "帳簿入力"
        Public Const NCJ_GYOUMUMEI_04 As String = "メニュー入力"
        Public Const NCJ_GYOUMUMEI_05 As String = "帳票出力"
        Public Const NCJ_GYOUMUMEI_06 As String = "データのバックアップ"
        Public Const NCJ_GYOUMUMEI_07 As String = "データの復元"
        Public Const NCJ_GYOUMUMEI_08 As String = "減価償却資産の登録"
        Public Const NCJ_GYOUMUMEI_09 As String = "決算整理仕訳入力"
        Public Const NCJ_GYOUMUMEI_10 As String = "青色申告決算書"
        Public Const NCJ_GYOUMUMEI_11 As String = "所得税"
        Public Const NCJ_GYOUMUMEI_12 As String = "消費税"
        Public Const NCJ_GYOUMUMEI_13 As String = "初期設定"
        Public Const NCJ_GYOUMUMEI_14 As String = "サポート"
        Public Const NCJ_GYOUMUMEI_15 As String = "翌年への繰り越し"
        Public Const NCJ_GYOUMUMEI_16 As String = "イータックス（電子申告）"

        ''' <summary>
        ''' Relative paths beginning with ./, which file APIs resolve against the process's current
        ''' directory rather than the executable's folder.
        ''' </summary>
        Public Const NCJ_LOGO_SEIHIN As String = "./IMG/header_SEIHIN.png"
        Public Const NCJ_LOGO_TAIKEN As String = "./IMG/header_TAIKEN.png"
        Public Const NCJ_LOGO_TANNEN_KS As String = "./IMG/header_TANNEN_KS.png"
        Public Const NCJ_LOGO_TANNEN_KT As String = "./IMG/header_TANNEN_KT.png"
        Public Const NCJ_LOGO_JIMU_NET As String = "./IMG/header_JIMU_NET.png"
        Public Const NCJ_LOGO_SEIHIN_AC As String = "./IMG/header_SEIHIN_AC.png"

        'メニューサブ機能名(帳簿出力)
        Public Const NCJ_CNT_BC01_GKSTT As String = "現金出納帳"
        ''' <summary>
        ''' Menu names equal to the NCJ_BC01_GAMEN_MEI_* titles, so a menu entry and a ledger title
        ''' compare equal.
        ''' </summary>
        Public Const NCJ_CNT_BC01_FTYKSTT As String = "普通預金出納帳"
        Public Const NCJ_CNT_BC01_TZYKSTT As String = "当座預金出納帳"
        Public Const NCJ_CNT_BC01_UKT As String = "売掛帳"
        Public Const NCJ_CNT_BC01_KKT As String = "買掛帳"

        ''' <summary>
        ''' The last two members of this group have no As clause, so they take the type of their
        ''' literals, String.
        ''' </summary>
        Public Const NCJ_CNT_BG01 As String = "総勘定元帳"
        Public Const NCJ_CNT_CA01_GKZNDK = "合計残高試算表"
        Public Const NCJ_CNT_CB01 = "月別総括集計表"

        'メニューサブ機能名(決算)
        Public Const NCJ_CNT_CA01_TBSKJYMTTY = "月別合計残高試算表"
        Public Const NCJ_CNT_CD01_SHZKBNKSSY As String = "消費税等区分計算書"
        Public Const NCJ_CNT_CD01_SEKSSY As String = "損益計算書"
        Public Const NCJ_CNT_CA01_TSTSYHY = "貸借対照表"
        Public Const NCJ_CNT_CG01 = "年次対比表"

        'メニューサブ機能名(帳票出力)
        Public Const NCJ_CNT_JA01_YPY As String = "一般用"
        ''' <summary>
        ''' Form captions. Most members of this group are declared without As but are still Strings.
        ''' </summary>
        Public Const NCJ_CNT_JA01_FDSSYTY = "不動産所得用"
        Public Const NCJ_CNT_JA01_NGYSYTY = "農業所得用"
        Public Const NCJ_CNT_KYKZY = "簡易課税用"
        Public Const NCJ_CNT_YPKZY = "一般課税用"

        'メニューサブ機能名(初期設定)
        Public Const NCJ_CNT_AA01 As String = "事業情報設定"
        ''' <summary>
        ''' Initial-setup menu names.
        ''' </summary>
        Public Const NCJ_CNT_AB01 As String = "勘定科目設定"
        Public Const NCJ_CNT_AC01 As String = "開始残高設定"

        'メニューサブ機能名(サポート)
        Public Const NCJ_CNT_DD01 As String = "仕訳の修正・削除記録の出力"
        ''' <summary>
        ''' Support menu names.
        ''' </summary>
        Public Const NCJ_CNT_XX01 As String = "エラーログ出力"

        'コロン
        Public Const NCJ_KRN As String = "："

        '事例選択画面と事例参照画面のタイトル切り替え用
        Public Const NCJ_TITLE_NCJ As String = "事例参照"
        ''' <summary>
        ''' Pattern-reference titles. NCJ_TITLE_NCJ is the same text as NCJ_BUTTON_JIREISANSHO.
        ''' </summary>
        Public Const NCJ_TITLE_KSN As String = "一般決算事例参照"
        Public Const NCJ_TITLE_NOGYKNG As String = "農業兼業決算事例参照"
        Public Const NCJ_TITLE_NOGYSNG As String = "農業決算事例参照"

        ''' <summary>
        ''' Single backslash, the same as NCJ_PATH_BACKSLASH.
        ''' </summary>
        Public Const NCJ_PATH_KBN As String = "\"
        Public Const NCJ_YEAR As String = "年"

        '日付の表示形式
        Public Const NCJ_DATEFORMAT_YYYY_MM_DD As String = "yyyy/MM/dd"

        ''' <summary>
        ''' Encoding name in the form accepted by Encoding.GetEncoding.
        ''' </summary>
        Public Const NCJ_SHIFT_JIS As String = "Shift_JIS"

        'xmlファイル名
        Public Const NCJ_USERXMLNAME As String = "user_2019.xml"
        ''' <summary>
        ''' File names with the year written into the literal. The NCJ_*XMLNAMEOLD members are
        ''' instead built at run time from PackageEnv.PreviousPackageYear.
        ''' </summary>
        Public Const NCJ_SEARCHCONDITIONXMLNAME As String = "searchcondition_2019.xml"

        ''' <summary>
        ''' Log name string.
        ''' </summary>
        Public Const NCJ_JIMULOGNAME As String = "NXExLog"

        ''' <summary>
        ''' Byte values 0 to 2 for a name search mode. Being Byte, they widen implicitly to Integer.
        ''' </summary>
        Public Const NCJ_JGYNS_STI_DIV_ALL As Byte = 0
        Public Const NCJ_JGYNS_STI_DIV_BEGIN As Byte = 1
        Public Const NCJ_JGYNS_STI_DIV_LIKE As Byte = 2

        ''' <summary>
        ''' Kinds "1" to "3". The same business meaning sits at a different number in NCJ_KGY_CD_*
        ''' below: 不動産 is "2" here but "1" there, so values from the two groups must not be
        ''' compared.
        ''' </summary>
        Public Const NCJ_KGY_DIV_ALL As String = "1"
        Public Const NCJ_KGY_DIV_FDSN As String = "2"
        Public Const NCJ_KGY_DIV_NGY As String = "3"

        ''' <summary>
        ''' In this series, 不動産 is "1", 農業 is "2" and both together are "3".
        ''' </summary>
        Public Const NCJ_KGY_CD_FDSN As String = "1"
        Public Const NCJ_KGY_CD_NGY As String = "2"
        Public Const NCJ_KGY_CD_DOUBLE As String = "3"

        ''' <summary>
        ''' Data kinds: 1 for accounting and 2 for settlement.
        ''' </summary>
        Public Const NCJ_DATA_KBN_KAIKEI As Integer = 1
        Public Const NCJ_DATA_KBN_KESAN As Integer = 2

        ''' <summary>
        ''' Fixed at compile time, whereas NCJ_NENDO and NCJ_SINKOKU_NENDO are read from PackageEnv
        ''' at run time.
        ''' </summary>
        Public Const NCJ_KITYOU_NENDO As String = "2019"

        '************************
        '履歴一覧 部品名称
        '************************
        Public Const NCJ_TBL_CELL_LBC_LINE_NO As String = "LbcLineNo"
        ''' <summary>
        ''' Column control names for the history list.
        ''' </summary>
        Public Const NCJ_TBL_CELL_CKC_SELECT As String = "CkcSelect"
        Public Const NCJ_TBL_CELL_LBC_STATUS As String = "LbcStatus"
        Public Const NCJ_TBL_CELL_IMC_STATUS As String = "ImcStatus"
        Public Const NCJ_TBL_CELL_LBC_KAIK_NEND As String = "LbcKaikNend"
        Public Const NCJ_TBL_CELL_LBC_KAIN_NO As String = "LbcKainNo"
        Public Const NCJ_TBL_CELL_LBC_JGYNUSI_MEI As String = "LbcJgynusiMei"
        Public Const NCJ_TBL_CELL_LBC_SSYSWKDNPY_NO As String = "LbcSsyswkdnpyNo"
        Public Const NCJ_TBL_CELL_LBC_SISHKSN_DATE As String = "LbcSishksnDate"
        Public Const NCJ_TBL_CELL_LBC_SSK_CD As String = "LbcSskCd"
        Public Const NCJ_TBL_CELL_CBC_SSK_CD As String = "CbcSskCd"
        Public Const NCJ_TBL_CELL_LBC_VER_CD As String = "LbcVerCd"
        Public Const NCJ_TBL_CELL_LBC_FILE_MEI As String = "LbcFileMei"
        Public Const NCJ_TBL_CELL_LBC_TRKM_MEI As String = "LbcTrkmMei"
        Public Const NCJ_TBL_CELL_TBC_BK_MEI As String = "TbcBkMei"
        Public Const NCJ_TBL_CELL_LBC_GYSH_KBN As String = "LbcGyshKbn"
        ''' <summary>
        ''' The value begins "Lbck" with a lower-case k, unlike the capitalised stems of its
        ''' neighbours, and it must be kept as written to match its control.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_KNG_FLG As String = "LbckngFlg"
        Public Const NCJ_TBL_CELL_LBC_UPDATE_DATE As String = "LbcUpdateDate"
        Public Const NCJ_TBL_CELL_LBC_PSWD_FLG As String = "LbcPswdFlg"
        Public Const NCJ_TBL_CELL_LBC_HT_FLG As String = "LbcHtFlg"

        ''' <summary>
        ''' Display modes 0 to 2. The edit modes below reuse 0 to 2, so only the member name shows
        ''' which group a value belongs to.
        ''' </summary>
        Public Const NCJ_MODE_HYOJI As Integer = 0
        Public Const NCJ_MODE_HIHYOJI As Integer = 1
        Public Const NCJ_MODE_MUKO As Integer = 2

        ''' <summary>
        ''' Edit modes: register is 0, modify is 1 and delete is 2.
        ''' </summary>
        Public Const NCJ_MODE_TOROKU As Integer = 0
        Public Const NCJ_MODE_SHUSEI As Integer = 1
        Public Const NCJ_MODE_SAKUJO As Integer = 2

        ''' <summary>
        ''' Integer zero under another name.
        ''' </summary>
        Public Const NCJ_MEMORY As Integer = 0

        ''' <summary>
        ''' Input-check captions.
        ''' </summary>
        Public Const NCJ_MSG_KK_FORM_YMD As String = "期間開始年月日"
        Public Const NCJ_MSG_KK_TO_YMD As String = "期間終了年月日"
        Public Const NCJ_MSG_JGYNUSI_MEI As String = "事業主名"
        Public Const NCJ_MSG_KAIN_NO As String = "会員番号"
        Public Const NCJ_MSG_KYKY_YEAR As String = "会計年"
        Public Const NCJ_MSG_NENDO As String = "対象年度"
        Public Const NCJ_HIKAKU_NENDO As String = "2050"
        ''' <summary>
        ''' Upper limit of 200 for a path length check.
        ''' </summary>
        Public Const NCJ_MAX_PATH_LENGTH As Integer = 200
        ''' <summary>
        ''' A fixed four-character mask made of four NCJ_PWD characters, so what is shown does not
        ''' depend on the real password's length.
        ''' </summary>
        Public Const NCJ_PWD_SHOW As String = "****"
        Public Const NCJ_PWD As String = "*"

        ''' <summary>
        ''' Numbered aliases for the fifteen 6xx codes in NCJ_KMK_MAIN_CD_*. Their suffixes count
        ''' members, not codes.
        ''' </summary>
        Public Const NCJ_SZ_KMK_CD_01 As String = "601"
        Public Const NCJ_SZ_KMK_CD_02 As String = "602"
        Public Const NCJ_SZ_KMK_CD_03 As String = "603"
        Public Const NCJ_SZ_KMK_CD_04 As String = "605"
        Public Const NCJ_SZ_KMK_CD_05 As String = "609"
        Public Const NCJ_SZ_KMK_CD_06 As String = "610"
        Public Const NCJ_SZ_KMK_CD_07 As String = "611"
        Public Const NCJ_SZ_KMK_CD_08 As String = "612"
        Public Const NCJ_SZ_KMK_CD_09 As String = "613"
        Public Const NCJ_SZ_KMK_CD_10 As String = "614"
        Public Const NCJ_SZ_KMK_CD_11 As String = "615"
        Public Const NCJ_SZ_KMK_CD_12 As String = "616"
        Public Const NCJ_SZ_KMK_CD_13 As String = "617"
        Public Const NCJ_SZ_KMK_CD_14 As String = "618"
        Public Const NCJ_SZ_KMK_CD_15 As String = "619"

        '記号
        Public Const NCJ_KUESUTYON As String = "?"
        ''' <summary>
        ''' VB writes a double-quote inside a string as two quote marks, so this holds a single "
        ''' character. Together with ?, &lt;, &gt;, | and \, these are characters that Windows does
        ''' not allow in file names.
        ''' </summary>
        Public Const NCJ_DOUBLE_KUTESYON As String = """"
        Public Const NCJ_ANGURU_HIDARI As String = "<"
        Public Const NCJ_ANGURU_MIGI As String = ">"
        Public Const NCJ_PAIPURAIN As String = "|"
        ''' <summary>
        ''' Same text as NCJ_EXTENSION_SDF. Path.GetExtension on a name ending in .sdf_bk returns
        ''' .sdf_bk, which is not equal to either of these.
        ''' </summary>
        Public Const NCJ_DOT_SDF As String = ".sdf"
        ''' <summary>
        ''' The surrounding spaces let conditions be joined directly: "A" &amp; NCJ_SQL_AND &amp;
        ''' "B" gives "A AND B".
        ''' </summary>
        Public Const NCJ_SQL_AND As String = " AND "
        Public Const NCJ_SQL_OR As String = " OR "
        Public Const NCJ_PATH_BACKSLASH As String = "\"
        ''' <summary>
        ''' Char, whereas NCJ_FILE_NAME_SEPARATOR holds the same underscore as a String. Use the
        ''' Char form with Split or IndexOf(Char) overloads.
        ''' </summary>
        Public Const NCJ_UNDERSCORE As Char = "_"c
        Public Const NCJ_MINUS As String = "-"
        Public Const NCJ_MARU As String = "○"
        Public Const NCJ_BATU As String = "×"
        ''' <summary>
        ''' Appended after a count, for example 12 followed by 件のデータ.
        ''' </summary>
        Public Const NCJ_IB01_LBL_AMOUNT As String = "件のデータ"
        Public Const NCJ_EXTENSION_SDF As String = ".sdf"
        Public Const NCJ_EXTENSION_SDF_BK As String = ".sdf_bk"
        Public Const NCJ_EXTENSION_SDF_BKK As String = ".sdf_bkk"
        ''' <summary>
        ''' Same pattern as NCJ_DATEFORMAT_YMD_HMS. HH is the 24-hour clock.
        ''' </summary>
        Public Const NCJ_DATETIME_FORMAT As String = "yyyy/MM/dd HH:mm:ss"
        Public Const NCJ_DATE_FORMAT_YYYY As String = "yyyy"
        Public Const NCJ_DATE_FORMAT_M As String = "M"
        ''' <summary>
        ''' 未 and 済 also appear as NCJ_STATUS_FILE_MI and NCJ_STATUS_FILE_ZUMI.
        ''' </summary>
        Public Const NCJ_STATUS_NEVER As String = "未"
        Public Const NCJ_STATUS_FINISH As String = "済"
        ''' <summary>
        ''' Each option is a digit, a full-width colon and a label. The leading digits match
        ''' NCJ_MONJI_ZERO, NCJ_MONJI_ONE and NCJ_MONJI_TWO.
        ''' </summary>
        Public Const NCJ_KCHU_DATA_NO As String = "0：無"
        Public Const NCJ_KCHU_DATA_YES As String = "1：有"
        Public Const NCJ_KCHU_DATA_ALL As String = "2：全"
        Public Const NCJ_MSG_SISHKSN_DATE_BEGIN As String = "最終更新日開始年月日"
        Public Const NCJ_MSG_SISHKSN_DATE_END As String = "最終更新日終了年月日"
        ''' <summary>
        ''' Char bounds that can test whether a character lies between 0 and 9 by ordinal
        ''' comparison.
        ''' </summary>
        Public Const NCJ_CHAR_0 As Char = "0"c
        Public Const NCJ_CHAR_9 As Char = "9"c
        Public Const NCJ_TBL_CELL_LBC_FOLDER As String = "LbcFolder"
        Public Const NCJ_TBL_CELL_TXT_BIKO As String = "TxtBk"
        Public Const NCJ_TBL_CELL_LBC_GYOSYU As String = "LbcGyosyu"
        Public Const NCJ_TBL_CELL_LBC_KENGYO As String = "LbcKengyo"
        Public Const NCJ_TBL_CELL_LBC_DENPYO_NO As String = "LbcSaisyuDenpyoBno"
        ''' <summary>
        ''' String underscore for joining file-name parts.
        ''' </summary>
        Public Const NCJ_FILE_NAME_SEPARATOR As String = "_"
        Public Const NCJ_STATUS_FILE_MI As String = "未"
        Public Const NCJ_STATUS_FILE_ZUMI As String = "済"
        ''' <summary>
        ''' Code table kind and three inner codes held as strings.
        ''' </summary>
        Public Const NCJ_CDTBL_CD_KBN_003 As String = "003"
        Public Const NCJ_CDTBL_INCD_1 As String = "1"
        Public Const NCJ_CDTBL_INCD_2 As String = "2"
        Public Const NCJ_CDTBL_INCD_3 As String = "3"
        ''' <summary>
        ''' Display modes: by date is 0 and by voucher is 1.
        ''' </summary>
        Public Const NCJ_HYJ_MODE_DATE As Integer = 0
        Public Const NCJ_HYJ_MODE_DNPY As Integer = 1
        ''' <summary>
        ''' Midnight time text in 24-hour form.
        ''' </summary>
        Public Const NCJ_TIME_000000 As String = "00:00:00"
        ''' <summary>
        ''' Month and day ending in a slash, so appending a year gives text in month/day/year order.
        ''' </summary>
        Public Const NCJ_MMDD_0101 As String = "1/1/"
        Public Const NCJ_MMDD_1231 As String = "12/31/"
        ''' <summary>
        ''' Captions for the last-update range.
        ''' </summary>
        Public Const NCJ_SISHKSN_START_DATE As String = "最終更新開始年月日"
        Public Const NCJ_SISHKSN_END_DATE As String = "最終更新終了年月日"
        Public Const NCJ_DATEFORMAT_YMD_HMS As String = "yyyy/MM/dd HH:mm:ss"
        ''' <summary>
        ''' Upper limit of eight characters for the member number.
        ''' </summary>
        Public Const NCJ_MAX_KAIN_NO_LENGTH As Integer = 8
        ''' <summary>
        ''' Wildcard that matches every file name.
        ''' </summary>
        Public Const NCJ_SEARCH_PATTERN_ALL As String = "*.*"

        '取引入力ガイド
        Public Const NCJ_GRP_TRHKBR As String = "取引分類"
        ''' <summary>
        ''' Captions and prompts for the trade input guide.
        ''' </summary>
        Public Const NCJ_GRP_TRHKNY As String = "取引内容"
        Public Const NCJ_GRP_TRHKHJKMK As String = "補助科目"
        Public Const NCJ_GRP_TRHKDTL As String = "取引内容詳細"
        Public Const NCJ_GRP_ZKBN As String = "税区分"
        Public Const NCJ_LBL_TOP_TRHKBR As String = "何の取引ですか？"
        Public Const NCJ_LBL_TOP_TRHKNY As String = "次の中から取引内容を選択してください。"
        Public Const NCJ_LBL_TOP_TRHKDTL As String = "次の中から取引内容詳細を選択してください。"
        ''' <summary>
        ''' Each opening phrase ends with 「 and the NCJ_LBL_TOP_TRHKHJKMK and NCJ_LBL_TOP_ZKBN texts
        ''' begin with 」, so an account name placed between them is bracketed.
        ''' </summary>
        Public Const NCJ_LBL_TOP_KRKT As String = "借方科目「"
        Public Const NCJ_LBL_TOP_KSKT As String = "貸方科目「"
        Public Const NCJ_LBL_TOP_TRHKHJKMK As String = "」の補助科目を設定します。"
        Public Const NCJ_LBL_TOP_ZKBN As String = "」の税区分を設定します。"
        Public Const NCJ_LBL_MID_TRHKHJKMK As String = "次の中から補助科目を選択してください。"
        Public Const NCJ_LBL_MID_ZKBN As String = "次の中から税区分を選択してください。"
        ''' <summary>
        ''' Prefixes that end in a full-width colon, ready for a value to follow.
        ''' </summary>
        Public Const NCJ_LBL_MID_TRHKBR As String = "取引分類："
        Public Const NCJ_LBL_MID_TRHKNY As String = "取引内容："
        Public Const NCJ_LBL_BOT_KNGK As String = "金額はいくらですか？"
        Public Const NCJ_LBL_BOT_SUMMARY As String = "摘要は何にしますか？"
        Public Const NCJ_LBL_DNPY_BNG As String = "伝票番号："
        Public Const NCJ_MSG_TRHK_DATE As String = "取引年月日"
        Public Const NCJ_MSG_KNGK As String = "金額"
        Public Const NCJ_MSG_KMK_CD As String = "該当科目コード"
        Public Const NCJ_MSG_GT_KMK As String = "該当科目"
        ''' <summary>
        ''' Captions 'present' and 'absent'.
        ''' </summary>
        Public Const NCJ_EF_NOGYOKENGLYO_ARI As String = "あり"
        Public Const NCJ_EF_NOGYOKENGLYO_NASI As String = "なし"

        '業種名
        Public Const NCJ_GYSH_KBN_KURORS_TEXT As String = "小売・卸売業"
        ''' <summary>
        ''' Captions in the same order as the NCJ_GYSH_KBN_*_FLG codes 1 to 10.
        ''' </summary>
        Public Const NCJ_GYSH_KBN_SRVC_TEXT As String = "サービス"
        Public Const NCJ_GYSH_KBN_SIZ_TEXT As String = "製造業"
        Public Const NCJ_GYSH_KBN_KNCHK_TEXT As String = "建設業"
        Public Const NCJ_GYSH_KBN_INSHK_TEXT As String = "飲食業"
        Public Const NCJ_GYSH_KBN_RBYO_TEXT As String = "理容・美容業"
        Public Const NCJ_GYSH_KBN_UNSO_TEXT As String = "運送業"
        Public Const NCJ_GYSH_KBN_FDSNCHNTI_TEXT As String = "不動産賃貸業"
        Public Const NCJ_GYSH_KBN_NOGY_TEXT As String = "農業"
        Public Const NCJ_GYSH_KBN_OTHE_TEXT As String = "その他"

        ''' <summary>
        ''' These cell names spell out full romanised words, unlike the abbreviated stems elsewhere,
        ''' and must match their controls as written.
        ''' </summary>
        Public Const NCJ_TBL_CELL_TBC_KSKT_KNGK As String = "TbcKashikataKingaku"
        Public Const NCJ_TBL_CELL_CMC_KSKTZ_KBN As String = "CmcKashikatazeikubun"
        Public Const NCJ_TBL_CELL_CMC_KSKT_CD As String = "CmcKashikataCode"
        Public Const NCJ_TBL_CELL_TBC_KSKT_HJKMK_CD As String = "TbcKashikatahojokamokuCode"
        Public Const NCJ_TBL_CELL_LBC_KSKT_NAME As String = "LbcKashikataName"
        Public Const NCJ_TBL_CELL_LBC_KSKT_HJ_KMK_NAME As String = "LbcKashikatahojokamokuName"
        Public Const NCJ_TBC_CELL_TKY As String = "TbcTekiyo"
        Public Const NCJ_TBL_CELL_CMC_KRKT_CD As String = "CmcKarikataCode"
        Public Const NCJ_TBL_CELL_TBC_KRKT_HJKMK_CD As String = "TbcKarikatahojokamokuCode"
        Public Const NCJ_TBL_CELL_LBC_KRKT_KMK_NAME As String = "LbcKarikatakamokuName"
        Public Const NCJ_TBL_CELL_LBC_KRKT_HJ_KMK_NAME As String = "LbcKarikatahojokamokuName"
        Public Const NCJ_TBL_CELL_TBC_KRKT_KNGK As String = "TbcKarikataKingaku"
        Public Const NCJ_TBL_CELL_CMC_KRKTZ_KBN As String = "CmcKarikatazeikubun"
        ''' <summary>
        ''' Date-part captions. NCJ_HDK_Y_M_D is the same text as NCJ_MSG_PRINT_DATE.
        ''' </summary>
        Public Const NCJ_HDK_Y As String = "日付の年"
        Public Const NCJ_HDK_M As String = "日付の月"
        Public Const NCJ_HDK_D As String = "日付の日"
        Public Const NCJ_HDK_Y_M_D As String = "日付年月日"
        Public Const NCJ_TBL_DENPYO_NO As String = "伝票番号"
        ''' <summary>
        ''' Same "710" as NCJ_GNKS_IPP_KMK_CD.
        ''' </summary>
        Public Const NCJ_KMK_CD_710 As String = "710"
        ''' <summary>
        ''' Book names.
        ''' </summary>
        Public Const NCJ_MOTOCHO As String = "元帳"
        Public Const NCJ_SWKCHO As String = "仕訳帳"
        ''' <summary>
        ''' The *_SWK members hold plain words, while NCJ_TANITSU and NCJ_FUKUGO wrap them in
        ''' full-width parentheses for appending to a title.
        ''' </summary>
        Public Const NCJ_TANITSU_SWK As String = "単一仕訳"
        Public Const NCJ_TANITSU As String = "（単一）"
        Public Const NCJ_FUKUGO_SWK As String = "複合仕訳"
        Public Const NCJ_FUKUGO As String = "（複合）"
        Public Const NCJ_KESSAN_SHIWAKE_NYURYOKU As String = "決算整理仕訳入力"
        Public Const NCJ_KESSAN_SHIWAKE As String = "決算整理仕訳"
        Public Const NCJ_FURIDEN_NYURYOKU As String = "振替伝票入力"
        Public Const NCJ_FURIDEN As String = "振替伝票"

        '事業種別
        Public Const NCJ_BUSINESS_TYPE_NORMAL As Integer = 1
        ''' <summary>
        ''' Business kinds 1 to 3.
        ''' </summary>
        Public Const NCJ_BUSINESS_TYPE_REALESTATE As Integer = 2
        Public Const NCJ_BUSINESS_TYPE_AGRICULTURE As Integer = 3

        'マニュアル
        Public Const NCJ_MANUAL_PDF_KT As String = "操作マニュアル記帳編.pdf"
        ''' <summary>
        ''' PDF file names, joined to a folder such as NCJ_HELP_PATH.
        ''' </summary>
        Public Const NCJ_MANUAL_PDF_KS As String = "操作マニュアル決算・申告編.pdf"
        Public Const NCJ_MANUAL_PDF_TK As String = "かんたん操作ガイド.pdf"
        Public Const NCJ_MANUAL_PDF_VERUP As String = "操作マニュアル資料編.pdf"
        ''' <summary>
        ''' The value starts with a half-width space, which becomes part of any text it is appended
        ''' to.
        ''' </summary>
        Public Const NCJ_CONST_IEXPLORE As String = " IExplore.exe"
        Public Const NCJ_CONST_EXPLORE As String = "EXPLORER.EXE"
        ''' <summary>
        ''' Starts and ends with a backslash, so base &amp; NCJ_HELP_PATH &amp; file gives
        ''' base\HELP\file when the base has no trailing backslash.
        ''' </summary>
        Public Const NCJ_HELP_PATH As String = "\HELP\"
        Public Const NCJ_BLANK_PATH As String = "\BLANK\"
        ''' <summary>
        ''' These subfolders have no leading backslash but do have a trailing one, so they read
        ''' correctly only after text that ends in a separator, such as NCJ_BLANK_PATH.
        ''' </summary>
        Public Const NCJ_BLANK_KESSAN_PATH As String = "Kessan\"
        Public Const NCJ_BLANK_SHOHIZEI_PATH As String = "Shohizei\"
        Public Const NCJ_BLANK_SHOTOKUZEI_PATH As String = "Shotokuzei\"
        Public Const NCJ_BLANK_DENCHO_PATH As String = "densi\"

        '年次対比表
        Public Const NCJ_TBL_CELL_LBC_HN_ZNDK As String = "LbcHnZndk"
        ''' <summary>
        ''' Balance and percentage cells for the current year, the previous year and the year before
        ''' that.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_HN_PST As String = "LbcHnPst"
        Public Const NCJ_TBL_CELL_LBC_ZN_ZNDK As String = "LbcZnZndk"
        Public Const NCJ_TBL_CELL_LBC_ZN_PST As String = "LbcZnPst"
        Public Const NCJ_TBL_CELL_LBC_ZZN_ZNDK As String = "LbcZznZndk"
        Public Const NCJ_TBL_CELL_LBC_ZZN_PST As String = "LbcZznPst"
        Public Const NCJ_TBL_CELL_LBC_SYSSKJDATE As String = "LbcSysSkjDate"
        Public Const NCJ_TBL_CELL_LBC_DENPDATE As String = "LbcDenpDate"
        ''' <summary>
        ''' These two wrap a count: NCJ_STATUS_1 &amp; 3 &amp; NCJ_STATUS_2 gives 修正：3回.
        ''' </summary>
        Public Const NCJ_STATUS_1 As String = "修正："
        Public Const NCJ_STATUS_2 As String = "回"
        ''' <summary>
        ''' The ％ here is full-width, a different character from NCJ_PERCENT.
        ''' </summary>
        Public Const NCJ_KJYEAR_PRE As String = "％基準："
        Public Const NCJ_KJ As String = "(基準)"

        '月
        Public Const NCJ_1GETU_DISPLAY As String = "1月"
        ''' <summary>
        ''' Each month has a display text and a two-digit value. The value for 3 is "03", the same
        ''' as 3.ToString().PadLeft(2, NCJ_PADDINGCHAR_0).
        ''' </summary>
        Public Const NCJ_1GETU_VALUE As String = "01"
        Public Const NCJ_2GETU_DISPLAY As String = "2月"
        Public Const NCJ_2GETU_VALUE As String = "02"
        Public Const NCJ_3GETU_DISPLAY As String = "3月"
        Public Const NCJ_3GETU_VALUE As String = "03"
        Public Const NCJ_4GETU_DISPLAY As String = "4月"
        Public Const NCJ_4GETU_VALUE As String = "04"
        Public Const NCJ_5GETU_DISPLAY As String = "5月"
        Public Const NCJ_5GETU_VALUE As String = "05"
        Public Const NCJ_6GETU_DISPLAY As String = "6月"
        Public Const NCJ_6GETU_VALUE As String = "06"
        Public Const NCJ_7GETU_DISPLAY As String = "7月"
        Public Const NCJ_7GETU_VALUE As String = "07"
        Public Const NCJ_8GETU_DISPLAY As String = "8月"
        Public Const NCJ_8GETU_VALUE As String = "08"
        Public Const NCJ_9GETU_DISPLAY As String = "9月"
        Public Const NCJ_9GETU_VALUE As String = "09"
        Public Const NCJ_10GETU_DISPLAY As String = "10月"
        Public Const NCJ_10GETU_VALUE As String = "10"
        Public Const NCJ_11GETU_DISPLAY As String = "11月"
        Public Const NCJ_11GETU_VALUE As String = "11"
        Public Const NCJ_12GETU_DISPLAY As String = "12月"
        Public Const NCJ_12GETU_VALUE As String = "12"
        ''' <summary>
        ''' Year-on-year and month-on-month kinds as strings "1" and "2".
        ''' </summary>
        Public Const NCJ_NENJI_KBN As String = "1"
        Public Const NCJ_GETUJI_KBN As String = "2"
        ''' <summary>
        ''' Title label names formed as the cell names above plus Title.
        ''' </summary>
        Public Const NCJ_TBL_TITLE_LBC_HN_ZNDK As String = "LbcHnZndkTitle"
        Public Const NCJ_TBL_TITLE_LBC_ZN_ZNDK As String = "LbcZnZndkTitle"
        Public Const NCJ_TBL_TITLE_LBC_ZZN_ZNDK As String = "LbcZznZndkTitle"
        ''' <summary>
        ''' A prefix and this suffix wrap a date: NCJ_PRE_HN &amp; x &amp; NCJ_SUF_ZTK gives
        ''' 本年(x)残高.
        ''' </summary>
        Public Const NCJ_SUF_ZTK As String = ")残高"
        Public Const NCJ_PRE_HN As String = "本年("
        Public Const NCJ_PRE_ZN As String = "前年("
        Public Const NCJ_PRE_ZZN As String = "前々年("
        ''' <summary>
        ''' Half-width period and full-width middle dot.
        ''' </summary>
        Public Const NCJ_KIGO_TT As String = "."
        Public Const NCJ_KIGO_TYUTEN As String = "・"
        ''' <summary>
        ''' These names have no NCJ_ prefix. LBC_CODE and LBC_KMK_MEI hold Lbl values, so a search
        ''' for the Lbc stem will not find them.
        ''' </summary>
        Public Const IMC_ICON1 As String = "ImcIcon1"
        Public Const IMC_ICON2 As String = "ImcIcon2"
        Public Const IMC_ICON3 As String = "ImcIcon3"
        Public Const IMC_ICON4 As String = "ImcIcon4"
        Public Const LBC_CODE As String = "LblCode"
        Public Const LBC_KMK_MEI As String = "LblKmkName"
        Public Const TBC_ZANKO As String = "TbcZanko"
        ''' <summary>
        ''' Matches only a whole string of one or more ASCII digits. For example, "-5" and "1.0"
        ''' both fail.
        ''' </summary>
        Public Const NCJ_REGEX_HIFUSESU As String = "^[0-9]+$"
        ''' <summary>
        ''' Deletion count held as the string "1".
        ''' </summary>
        Public Const NCJ_DELETE_COUNT As String = "1"
        ''' <summary>
        ''' Appended after a number, for example 50 followed by %完了.
        ''' </summary>
        Public Const NCJ_IB01I_PERCENT As String = "%完了"

        'CSV出力
        Public Const NCJ_CSV_FILE_NM_IB01F As String = "減価償却印刷一覧.csv"
        ''' <summary>
        ''' CSV column titles, several of them the same text as the NCJ_MSG_* captions.
        ''' </summary>
        Public Const NCJ_CSV_TITLE_KAIK_NEND As String = "会計年"
        Public Const NCJ_CSV_TITLE_KAIN_NO As String = "会員番号"
        Public Const NCJ_CSV_TITLE_JGYNUSI_MEI As String = "事業主名"
        Public Const NCJ_CSV_TITLE_SSYSWKDNPY_NO As String = "最終伝票番号"
        Public Const NCJ_CSV_TITLE_SISHKSN_DATE As String = "最終更新日"
        Public Const NCJ_CSV_TITLE_SSK_CD As String = "組織コード"
        Public Const NCJ_CSV_TITLE_VER_CD As String = "バージョン"
        Public Const NCJ_CSV_TITLE_FILE_MEI As String = "ファイル名"
        Public Const NCJ_CSV_TITLE_TRKM_MEI As String = "フォルダ"
        Public Const NCJ_CSV_TITLE_BK_MEI As String = "備考"
        Public Const NCJ_CSV_TITLE_GYSH_KBN As String = "業種"
        Public Const NCJ_CSV_TITLE_KNG_FLG As String = "兼業"

        '家事按分
        Public Const NCJ_TBL_CELL_CMC_AB_HH As String = "CmcAbHh"
        ''' <summary>
        ''' Cell names for household apportionment. NCJ_TBL_CELL_TBC_LBC_PS holds an Lbc value even
        ''' though its name contains TBC.
        ''' </summary>
        Public Const NCJ_TBL_CELL_TBC_KJBN_PS_SU As String = "TbcKjbnPsSu"
        Public Const NCJ_TBL_CELL_TBC_LBC_PS As String = "LbcPs"
        Public Const NCJ_TBL_CELL_TBC_KJBN_BS_SU As String = "TbcKjbnBsSu"
        Public Const NCJ_TBL_CELL_TBC_KJBN_BB_SU As String = "TbcKjbnBbSu"
        Public Const NCJ_TBL_CELL_LBC_SEP As String = "LbcSep"
        Public Const NCJ_TBL_CELL_LBC_KNGK As String = "LbcKngk"
        Public Const NCJ_TBL_CELL_LBC_KJ_FK_GK As String = "LbcKjFkGk"
        Public Const NCJ_TBL_CELL_LBC_JG_FK_GK As String = "LbcJgFkGk"
        ''' <summary>
        ''' Upper limit of 999 apportionment entries.
        ''' </summary>
        Public Const NCJ_MAX_KJBN_COUNT As Integer = 999
        ''' <summary>
        ''' Column captions, including the percentage columns for the current year, the previous
        ''' year and the year before that.
        ''' </summary>
        Public Const NCJ_KANJI_KMK_CD As String = "科目コード"
        Public Const NCJ_KANJI_HJKMK_CD As String = "補助科目コード"
        Public Const NCJ_KANJI_KMK As String = "科目"
        Public Const NCJ_KANJI_KSZNDK As String = "開始残高"
        Public Const NCJ_KANJI_HNZNDK As String = "本年残高"
        Public Const NCJ_KANJI_HNPST As String = "本年パーセント"
        Public Const NCJ_KANJI_ZNZNDK As String = "前年残高"
        Public Const NCJ_KANJI_ZNPST As String = "前年パーセント"
        Public Const NCJ_KANJI_ZZNZNDK As String = "前々年残高"
        Public Const NCJ_KANJI_ZZNPST As String = "前々年パーセント"
        ''' <summary>
        ''' Notice text shown for the input lock.
        ''' </summary>
        Public Const NCJ_TXT_NYURYOKULOCK As String = "入力ロック期間は表示されていません。"
        ''' <summary>
        ''' Input-check captions for apportionment, with separate numerator and denominator fields.
        ''' </summary>
        Public Const NCJ_MSG_KMK As String = "科目コード"
        Public Const NCJ_MSG_ANBN_HH As String = "按分方法"
        Public Const NCJ_MSG_KJBN_PS As String = "家事分（パーセント）"
        Public Const NCJ_MSG_KJBN_BS As String = "家事分（分子）"
        Public Const NCJ_MSG_KJBN_BB As String = "家事分（分母）"
        ''' <summary>
        ''' 24 rows per page, so 100 records take 5 pages: (100 + 23) \ 24.
        ''' </summary>
        Public Const NCJ_LAB08_RECORD_COUNT_PER_PAGE As Integer = 24
        ''' <summary>
        ''' Counterpart of NCJ_KNGKFORMAT_FUGO that uses - instead of △.
        ''' </summary>
        Public Const NCJ_KNGKFORMAT_FUGO_MAINASU As String = "+--,.\,."
        Public Const NCJ_FUGO_MAINASU As String = "-"
        Public Const NCJ_FUGO_SANKAKU As String = "△"
        ''' <summary>
        ''' Depreciation account codes for each business kind. "710" and "191" repeat NCJ_KMK_CD_710
        ''' and NCJ_KMK_CD_191.
        ''' </summary>
        Public Const NCJ_GNKS_IPP_KMK_CD As String = "710"
        Public Const NCJ_GNKS_FDSN_KMK_CD As String = "803"
        Public Const NCJ_GNKS_NOGY_KMK_CD As String = "913"
        Public Const NCJ_GNKS_JGYNUSIKS_KMK_CD As String = "191"
        ''' <summary>
        ''' In a .NET numeric format string, % multiplies the value by 100. As appended display
        ''' text, it is only a sign.
        ''' </summary>
        Public Const NCJ_KJBN As String = "家事分"
        Public Const NCJ_PERCENT As String = "%"

        '翌年への繰越
        Public Const NCJ_TBL_CELL_LBC_DENPNO As String = "LbcDenpNo"
        ''' <summary>
        ''' Name cells for the carry-forward screen.
        ''' </summary>
        Public Const NCJ_TBL_CELL_LBC_NOWKAIKKKN As String = "LbcNowKaikKkn"
        Public Const NCJ_TBL_CELL_LBC_NOWSDFNM As String = "LbcNowSdfNm"
        Public Const NCJ_TBL_CELL_LBC_KRKSSKKAIKKKN As String = "LbcKrksSkKaikKkn"
        Public Const NCJ_TBL_CELL_LBC_KRKSSKSDFNM As String = "LbcKrksSkSdfNm"
        Public Const NCJ_DATEFORMAT_WAREKI As String = "jj"
        ''' <summary>
        ''' Print text-object names equal to the earlier ones with 1 appended.
        ''' </summary>
        Public Const NCJ_TXT_PRINT_DATE1 As String = "TxtPrintDate1"
        Public Const NCJ_TXT_JGYNUSI_MEI1 As String = "TxtJgynusiMei1"
        Public Const NCJ_TXT_JGYSHO_MEI1 As String = "TxtJgyshoMei1"
        Public Const NCJ_TXT_KAIN_NO1 As String = "TxtKainNo1"
        ''' <summary>
        ''' Suffix that already ends in .csv and is appended to a base file name.
        ''' </summary>
        Public Const NCJ_SENK_INPUT_DATA As String = "_先行入力分.csv"
        ''' <summary>
        ''' Same texts as NCJ_MSG_KRKT_KMK_CD and its related members.
        ''' </summary>
        Public Const NCJ_KRKT_KMK_CD As String = "借方科目コード"
        Public Const NCJ_KRKT_HJ_KMK_CD As String = "借方補助科目コード"
        Public Const NCJ_KSKT_KMK_CD As String = "貸方科目コード"
        Public Const NCJ_KSKT_HJ_KMK_CD As String = "貸方補助科目コード"
        ''' <summary>
        ''' Year and two-digit month pattern, seven characters wide.
        ''' </summary>
        Public Const NCJ_DATEFORMAT_YM As String = "yyyy/MM"
        ''' <summary>
        ''' Sub-codes made of a letter and two digits. The series are compared as strings.
        ''' </summary>
        Public Const NCJ_KMK_SUB_CD_C01 As String = "C01"
        Public Const NCJ_KMK_SUB_CD_B03 As String = "B03"
        Public Const NCJ_KMK_SUB_CD_A06 As String = "A06"
        ''' <summary>
        ''' Marker text for deleted items.
        ''' </summary>
        Public Const NCJ_MONJI_DELETE As String = "削除済み"
        ''' <summary>
        ''' Account code held as a string.
        ''' </summary>
        Public Const NCJ_KMK_CD_190 As String = "190"
        Public Const NCJ_KMK_SUB_CD_D01 As String = "D01"
        Public Const NCJ_KMK_SUB_CD_D02 As String = "D02"
        Public Const NCJ_KMK_SUB_CD_D03 As String = "D03"
        Public Const NCJ_KMK_SUB_CD_E01 As String = "E01"
        Public Const NCJ_KMK_SUB_CD_E02 As String = "E02"
        Public Const NCJ_KMK_SUB_CD_E03 As String = "E03"
        Public Const NCJ_KMK_SUB_CD_E04 As String = "E04"
        Public Const NCJ_KMK_SUB_CD_F01 As String = "F01"
        Public Const NCJ_KMK_SUB_CD_F02 As String = "F02"
        Public Const NCJ_KMK_SUB_CD_F03 As String = "F03"
        Public Const NCJ_KMK_SUB_CD_F04 As String = "F04"
        Public Const NCJ_KMK_SUB_CD_F05 As String = "F05"
        Public Const NCJ_KMK_SUB_CD_F06 As String = "F06"
        Public Const NCJ_KMK_SUB_CD_F07 As String = "F07"
        Public Const NCJ_KMK_SUB_CD_G01 As String = "G01"
        Public Const NCJ_KMK_SUB_CD_H01 As String = "H01"
        Public Const NCJ_KMK_SUB_CD_I01 As String = "I01"
        Public Const NCJ_KMK_SUB_CD_J01 As String = "J01"
        ''' <summary>
        ''' Key text in SendKeys brace syntax.
        ''' </summary>
        Public Const NCJ_VK_ENTER As String = "{Enter}"
        ''' <summary>
        ''' Label meaning "same as above".
        ''' </summary>
        Public Const NCJ_DB01_DOJ As String = "同上"

        '減価償却フラグ
        Public Const NCJ_GNKS_FLG_GNKS_ONLY As Integer = 0
        ''' <summary>
        ''' Depreciation flags 0 to 2.
        ''' </summary>
        Public Const NCJ_GNKS_FLG_GNKS_ENTRY As Integer = 1
        Public Const NCJ_GNKS_FLG_JGNK_ENTRY As Integer = 2

        '仕訳有無区分
        Public Const NCJ_SWK_UMU_KBN_NOT_ENTRY As Integer = 0
        ''' <summary>
        ''' 1 Or 2 evaluates to 3, so NCJ_SWK_UMU_KBN_GNKS_ENTRY Or NCJ_SWK_UMU_KBN_JGNK_ENTRY
        ''' equals NCJ_SWK_UMU_KBN_ALL_ENTRY.
        ''' </summary>
        Public Const NCJ_SWK_UMU_KBN_GNKS_ENTRY As Integer = 1
        Public Const NCJ_SWK_UMU_KBN_JGNK_ENTRY As Integer = 2
        Public Const NCJ_SWK_UMU_KBN_ALL_ENTRY As Integer = 3

        ''' <summary>
        ''' Button names numbered 1 to 5 in the middle of the stem.
        ''' </summary>
        Public Const NCJ_BTN_22_1BC01 As String = "Btn22_1BC01"
        Public Const NCJ_BTN_22_2BC01 As String = "Btn22_2BC01"
        Public Const NCJ_BTN_22_3BC01 As String = "Btn22_3BC01"
        Public Const NCJ_BTN_22_4BC01 As String = "Btn22_4BC01"
        Public Const NCJ_BTN_22_5BC01 As String = "Btn22_5BC01"
        ''' <summary>
        ''' Print titles for the ledger screens.
        ''' </summary>
        Public Const NCJ_BC01_PRINT_MEI_YKSTT As String = "預金出納帳"
        Public Const NCJ_BG01_PRINT_MEI_SKJMTT As String = "総勘定元帳"
        Public Const NCJ_BG01_PRINT_MEI_HJMTT As String = "補助元帳"
        Public Const NCJ_MSG_HJ_KMK_CD As String = "補助科目コード"
        Public Const NCJ_MSG_Z_KBN As String = "税区分"
        ''' <summary>
        ''' Two pairs of 0 and 1 modes that share values.
        ''' </summary>
        Public Const NCJ_MODE_GEKKEI_HYOJI As Integer = 0
        Public Const NCJ_MODE_GEKKEI_HIHYOJI As Integer = 1
        Public Const NCJ_MODE_JU_KMK As Integer = 0
        Public Const NCJ_MODE_HOJO_KMK As Integer = 1
        ''' <summary>
        ''' Half-width slash, the same as NCJ_VIEW_DATE_SEPARATOR.
        ''' </summary>
        Public Const NCJ_HKK_SLASH As String = "/"
        Public Const NCJ_CONST_KNGK As String = "金額"

        '行区分
        Public Const NCJ_ROWKBN_DATA As Integer = 1
        ''' <summary>
        ''' Row kinds 1 to 7. NCJ_ROWKBN_KOKE and the related members further down reuse 0 to 5.
        ''' </summary>
        Public Const NCJ_ROWKBN_GEKKEI As Integer = 2
        Public Const NCJ_ROWKBN_KSZNDK As Integer = 3
        Public Const NCJ_ROWKBN_KRKSSK As Integer = 4
        Public Const NCJ_ROWKBN_KKNGK As Integer = 5
        Public Const NCJ_ROWKBN_KRKSZM As Integer = 6
        Public Const NCJ_ROWKBN_SNEK As Integer = 7

        '出納帳 項目名
        Public Const NCJ_BC01_KOMOKU_SHUNYU As String = "収入"
        ''' <summary>
        ''' Column captions that change with the ledger.
        ''' </summary>
        Public Const NCJ_BC01_KOMOKU_SHIHARAU As String = "支払"
        Public Const NCJ_BC01_KOMOKU_AZUKEIRE As String = "預入"
        Public Const NCJ_BC01_KOMOKU_HIKIDASHI As String = "引出"
        Public Const NCJ_BC01_KOMOKU_URIAGE As String = "売上"
        Public Const NCJ_BC01_KOMOKU_UKEIRE As String = "受入"
        Public Const NCJ_BC01_KOMOKU_SHIIRE As String = "仕入"
        ''' <summary>
        ''' Taxable flag as a string: "0" for taxable and "1" for not taxable.
        ''' </summary>
        Public Const NCJ_KASEIFLG_KASEI As String = "0"
        Public Const NCJ_KASEIFLG_HIKASEI As String = "1"
        ''' <summary>
        ''' Spaced label for mixed entries.
        ''' </summary>
        Public Const NCJ_KOMOKU_SHOGUCHI As String = "諸　　口"
        Public Const NCJ_KMK_CD_103 As String = "103"
        Public Const NCJ_KMK_CD_104 As String = "104"
        Public Const NCJ_KMK_CD_105 As String = "105"
        ''' <summary>
        ''' Spaced labels for special ledger rows. NCJ_CONST_GEKEI and NCJ_CONST_GOUKEI are the
        ''' unspaced ones.
        ''' </summary>
        Public Const NCJ_CONST_KSZNDK As String = "開　始　残　高"
        Public Const NCJ_CONST_ZKKRKS As String = "前　期　繰　越"
        Public Const NCJ_CONST_KKNGK As String = "期　間　合　計"
        Public Const NCJ_CONST_YKNHKRKS As String = "翌年への繰越"
        Public Const NCJ_CONST_SNEK As String = "損　　　益"
        Public Const NCJ_CONST_GEKEI As String = "月計"
        Public Const NCJ_CONST_GOUKEI As String = "合計"
        ''' <summary>
        ''' Close result: yes is 1 and no is 0.
        ''' </summary>
        Public Const NCJ_IE01_CLOSE_KBN_YES As Integer = 1
        Public Const NCJ_IE01_CLOSE_KBN_NO As Integer = 0
        ''' <summary>
        ''' Appended after a year number.
        ''' </summary>
        Public Const NCJ_SINKOKU_TEXT As String = "年分申告用"
        Public Const NCJ_KITYOU_TEXT As String = "年分記帳用"
        ''' <summary>
        ''' The values 1 to 5 and 0 overlap with the NCJ_ROWKBN_DATA series.
        ''' </summary>
        Public Const NCJ_ROWKBN_KOKE As Integer = 1
        Public Const NCJ_ROWKBN_KANTEI As Integer = 2
        Public Const NCJ_ROWKBN_KANTEI_SUB As Integer = 3
        Public Const NCJ_ROWKBN_KANTEI_MAIN As Integer = 4
        Public Const NCJ_ROWKBN_KSKR As Integer = 5
        Public Const NCJ_ROWKBN_OTHER As Integer = 0

        '修正・削除記録 項目名
        Public Const NCJ_KAIK_NEND As String = "会計年度"
        Public Const NCJ_DNPY_MAIN_NO As String = "伝票番号主番"
        Public Const NCJ_DNPY_SUB_NO As String = "伝票番号枝番"
        Public Const NCJ_DENP_DATE As String = "伝票日付年月日"
        Public Const NCJ_KRKT_KMK_CD_KJNM As String = "借方科目コード"
        Public Const NCJ_KRKT_HJ_KMK_CD_KJNM As String = "借方補助科目コード"
        Public Const NCJ_KRKT_KMK_KNGK As String = "借方金額"
        Public Const NCJ_KSKT_KMK_CD_KJNM As String = "貸方科目コード"
        Public Const NCJ_KSKT_HJ_KMK_CD_KJNM As String = "貸方補助科目コード"
        Public Const NCJ_KSKT_KMK_KNGK As String = "貸方金額"
        Public Const NCJ_TKY_MEI As String = "摘要"
        Public Const NCJ_FTI_JH_KBN As String = "付帯情報"
        Public Const NCJ_KRKT_Z_KBN_KJNM As String = "借方税区分"
        Public Const NCJ_KSKT_Z_KBN_KJNM As String = "貸方税区分"
        Public Const NCJ_SHSE_CNT As String = "修正回数"
        Public Const NCJ_SISHKSN_DATE As String = "最終更新年月日時分秒"
        Public Const NCJ_SISHKSNUSR_MEI As String = "最終更新ユーザ"
        ''' <summary>
        ''' Same pattern as NCJ_REGEX_EIJI: one or more ASCII letters or digits filling the whole
        ''' string.
        ''' </summary>
        Public Const NCJ_EISJI_EXPRESS As String = "^[A-Za-z0-9]+$"

        '入力チェック
        Public Const NCJ_INPUT_OK As String = "0"
        ''' <summary>
        ''' Result codes as strings: "0" for OK, "1" for NG, "8" and "9".
        ''' </summary>
        Public Const NCJ_INPUT_NG As String = "1"
        Public Const NCJ_INPUT_MAX_MINUS_1 As String = "8"
        Public Const NCJ_INPUT_MAX As String = "9"
        ''' <summary>
        ''' Input-check kind keys written as upper-case words.
        ''' </summary>
        Public Const NCJ_INPUT_KBN_KANJYO As String = "KANJYO"
        Public Const NCJ_INPUT_KBN_MONEY As String = "MONEY"
        Public Const NCJ_INPUT_KBN_MONEY_MINUS As String = "MONEY_MINUS"
        Public Const NCJ_INPUT_KBN_YY As String = "YEAR"
        Public Const NCJ_INPUT_KBN_MM As String = "MONTH"
        Public Const NCJ_INPUT_KBN_DD As String = "DAY"
        Public Const NCJ_INPUT_KBN_PERCENT As String = "PERCENT"
        Public Const NCJ_INPUT_KBN_ENGLISH As String = "ENGLISH"
        Public Const NCJ_INPUT_KBN_HALF_HIRAKANA As String = "HALF_HIRAKANA"
        Public Const NCJ_INPUT_KBN_HIRAKANA As String = "HIRAKANA"
        Public Const NCJ_INPUT_KBN_TEL As String = "TEL"
        Public Const NCJ_INPUT_KBN_NUMBER As String = "NUMBER"

        '数値
        Public Const NCJ_NUMBER_M1 As Integer = -1
        ''' <summary>
        ''' -1 is outside the range of Byte, so NCJ_NUMBER_M1 is the only Integer here. The others
        ''' are Byte, which widens to Integer when mixed with it.
        ''' </summary>
        Public Const NCJ_NUMBER_0 As Byte = 0
        Public Const NCJ_NUMBER_1 As Byte = 1
        Public Const NCJ_NUMBER_2 As Byte = 2
        Public Const NCJ_NUMBER_3 As Byte = 3
        Public Const NCJ_NUMBER_4 As Byte = 4
        Public Const NCJ_NUMBER_5 As Byte = 5
        Public Const NCJ_NUMBER_15 As Byte = 15
        Public Const NCJ_NUMBER_109 As Byte = 109
        Public Const NCJ_NUMBER_110 As Byte = 110
        ''' <summary>
        ''' Number strings.
        ''' </summary>
        Public Const NCJ_KTSU_1 As String = "1"
        Public Const NCJ_KTSU_2 As String = "2"
        Public Const NCJ_KTSU_3 As String = "3"
        Public Const NCJ_KTSU_4 As String = "4"
        Public Const NCJ_KTSU_5 As String = "5"
        Public Const NCJ_KTSU_6 As String = "6"
        Public Const NCJ_KTSU_7 As String = "7"
        Public Const NCJ_KTSU_8 As String = "8"
        Public Const NCJ_KTSU_10 As String = "10"
        Public Const NCJ_KTSU_11 As String = "11"
        Public Const NCJ_KTSU_12 As String = "12"
        Public Const NCJ_KTSU_24 As String = "24"
        Public Const NCJ_KTSU_28 As String = "28"
        Public Const NCJ_MONJI_BLANK As String = ""
        ''' <summary>
        ''' Digit strings "0" to "3".
        ''' </summary>
        Public Const NCJ_MONJI_ZERO As String = "0"
        Public Const NCJ_MONJI_ONE As String = "1"
        Public Const NCJ_MONJI_TWO As String = "2"
        Public Const NCJ_MONJI_THREE As String = "3"
        ''' <summary>
        ''' Key text in SendKeys brace syntax.
        ''' </summary>
        Public Const NCJ_TAB_KEY As String = "{TAB}"
        ''' <summary>
        ''' Title marks 《 and 》.
        ''' </summary>
        Public Const NCJ_PRINT_TITLE_KAKKO_LEFT As String = "《"
        Public Const NCJ_PRINT_TITLE_KAKKO_RIGHT As String = "》"

        'PAB01 印刷
        Public Const NCJ_PAB01_CONST_CODE As String = "ｺｰﾄﾞ"
        ''' <summary>
        ''' PAB01 column headings. ｺｰﾄﾞ is half-width katakana, and the others are padded with
        ''' full-width spaces.
        ''' </summary>
        Public Const NCJ_PAB01_CONST_KMK As String = "科　　目"
        Public Const NCJ_PAB01_CONST_HJKMK As String = "補助科目"
        Public Const NCJ_PAB01_CONST_ZKBN1 As String = "税区分"
        Public Const NCJ_PAB01_CONST_ZKBN2 As String = "税　区　分"
        Public Const NCJ_PAB01_CONST_TKY As String = "摘　　　要"
        Public Const NCJ_PAB01_CONST_KRKT As String = "借　　　方"
        Public Const NCJ_PAB01_CONST_KSKT As String = "貸　　　方"
        Public Const NCJ_PAB01_CONST_SSHKZNDK As String = "差引残高"
        Public Const NCJ_PAB01_CONST_GOUKEI As String = "合　　　計"
        ''' <summary>
        ''' Row tags 1 to 8. MUTI3 is 7, after OTHER at 6, so the numbers do not follow the MUTI
        ''' sequence.
        ''' </summary>
        Public Const NCJ_PAB01_ROWTAG_TITLEKMK As Integer = 1
        Public Const NCJ_PAB01_ROWTAG_HEADER As Integer = 2
        Public Const NCJ_PAB01_ROWTAG_SINGLE As Integer = 3
        Public Const NCJ_PAB01_ROWTAG_MUTI1 As Integer = 4
        Public Const NCJ_PAB01_ROWTAG_MUTI2 As Integer = 5
        Public Const NCJ_PAB01_ROWTAG_OTHER As Integer = 6
        Public Const NCJ_PAB01_ROWTAG_MUTI3 As Integer = 7
        Public Const NCJ_PAB01_ROWTAG_KKNGK As Integer = 8
        ''' <summary>
        ''' Page count value 25.
        ''' </summary>
        Public Const NCJ_PAB01_PAGECOUNT As Integer = 25
        ''' <summary>
        ''' Button names with the number in the middle.
        ''' </summary>
        Public Const NCJ_BTN_61_1JA01 As String = "Btn61_1JA01"
        Public Const NCJ_BTN_61_2JA01 As String = "Btn61_2JA01"
        Public Const NCJ_BTN_61_3JA01 As String = "Btn61_3JA01"
        ''' <summary>
        ''' Same pattern as NCJ_EISJI_EXPRESS.
        ''' </summary>
        Public Const NCJ_REGEX_EIJI As String = "^[A-Za-z0-9]+$"
        ''' <summary>
        ''' Form name as a string.
        ''' </summary>
        Public Const NCJ_HA01FORM_NAME As String = "HA01Form"
        ''' <summary>
        ''' Year value of 9999.
        ''' </summary>
        Public Const NCJ_KAIK_NEN_DATE_9999 As Integer = 9999
        ''' <summary>
        ''' Fixed owner-name text.
        ''' </summary>
        Public Const NCJ_JGYNUSI_MEI_SYSTEM As String = "SYSTEM"
        ''' <summary>
        ''' Select-all, all-accounts and clear-all captions.
        ''' </summary>
        Public Const NCJ_CONST_SNTK_ALL As String = "全選択"
        Public Const NCJ_CONST_KMK_ALL As String = "全科目"
        Public Const NCJ_CONST_SNTK_NO As String = "全解除"
        Public Const NCJ_LOOP_BACK_ADDRESS As String = "127.0.0.1"
        ''' <summary>
        ''' Version text made of two characters.
        ''' </summary>
        Public Const NCJ_RELEASE_VERSION As String = "00"
        Public Const NCJ_CONVERT_COUNT_ZERO As String = "0"
        Public Const NCJ_CONVERT_COUNT_ONE As String = "1"
        ''' <summary>
        ''' Parallel comma lists with six entries each. After a split on NCJ_COMMA, entry i of this
        ''' list pairs with entry i of NCJ_MEISYOHENKOU_MEI_LIST; for example, 461 goes with 繰戻額等１
        ''' and 784 with 繰入額等２.
        ''' </summary>
        Public Const NCJ_MEISYOHENKOU_LIST As String = "461,462,581,582,783,784"
        Public Const NCJ_MEISYOHENKOU_MEI_LIST As String = "繰戻額等１,繰戻額等２,繰戻額等１,繰戻額等２,繰入額等１,繰入額等２"
        ''' <summary>
        ''' Each following part begins with a space, so appending them gives 検索項目：勘定科目 金額 日付 消費税.
        ''' </summary>
        Public Const NCJ_KNSKKMK_KTI As String = "検索項目：勘定科目 金額"
        Public Const NCJ_KNSKKMK_DATE As String = " 日付"
        Public Const NCJ_KNSKKMK_SHHIZ As String = " 消費税"
        ''' <summary>
        ''' Captions for data updates and folder names.
        ''' </summary>
        Public Const NCJ_DATA_KOSHIN As String = "データ更新"
        Public Const NCJ_FOLDER_NAME As String = "フォルダ名"
        ''' <summary>
        ''' Progress text that uses full-width periods.
        ''' </summary>
        Public Const NCJ_PROGRESS_MSG As String = "処理中です．．．"
        Public Const NCJ_2000 As String = "2000"
        Public Const NCJ_20 As String = "20"
        Public Const NCJ_No As String = "No"
        Public Const NCJ_PRINT_SETTINGS As String = "PrintSettings"
        ''' <summary>
        ''' Five backup generations.
        ''' </summary>
        Public Const NCJ_BACKUP_SEDAI_COUNT As Integer = 5

        'レジストリ
        Public Const NCJ_REG_BRA_ADDRESS As String = "SOFTWARE\BlueReturnA"
        ''' <summary>
        ''' Subkey path relative to a registry hive root, plus the value name read under it.
        ''' </summary>
        Public Const NCJ_REG_BRA_ADDRESS_LICENSEKEY As String = "BraLicenseKey"
        ''' <summary>
        ''' Matches four groups of four upper-case hex digits joined by hyphens, 19 characters in
        ''' all. Lower-case letters fail unless the match ignores case.
        ''' </summary>
        Public Const NCJ_BRA_KEYFORMAT As String = "^[A-F0-9]{4}-[A-F0-9]{4}-[A-F0-9]{4}-[A-F0-9]{4}$"
        ''' <summary>
        ''' Subkey path and value name for reading a runtime version from the registry.
        ''' </summary>
        Public Const NCJ_REG_CR_ADDRESS As String = "SOFTWARE\SAP BusinessObjects\Crystal Reports for .NET Framework 4.0\Crystal Reports"
        Public Const NCJ_REG_CR_ADDRESS_RUNTIMEVER As String = "CRRuntime32Version"

        '数値文字列
        Public Const NCJ_STRING_FORMAT1 As Char = "0"c
        '日付形式
        Public Const STK_DATE_01_02 As String = "/01/02"
        Public Const SNK_GGGGJJMMDD As String = "ggggjj/MM/dd"

        'アプリケーション名
        Public Shared ReadOnly NCJ_APPLICATION_NAME_SEIHIN As String = Cylelix.BRA.Common.Common.PackageEnv.ProductEdition.Title
        ''' <summary>
        ''' Shared ReadOnly, not Const, because the value comes from PackageEnv during shared
        ''' initialization. The first four names all read ProductEdition.Title and so hold the same
        ''' string. An exception in PackageEnv surfaces as a TypeInitializationException when any of
        ''' these fields is read.
        ''' </summary>
        Public Shared ReadOnly NCJ_APPLICATION_NAME_TAIKEN As String = Cylelix.BRA.Common.Common.PackageEnv.ProductEdition.Title
        Public Shared ReadOnly NCJ_APPLICATION_NAME_TANNEN_KS As String = Cylelix.BRA.Common.Common.PackageEnv.ProductEdition.Title
        Public Shared ReadOnly NCJ_APPLICATION_NAME_TANNEN_KT As String = Cylelix.BRA.Common.Common.PackageEnv.ProductEdition.Title
        ''' <summary>
        ''' Read from other editions, so these two can differ from the four names above.
        ''' </summary>
        Public Shared ReadOnly NCJ_APPLICATION_NAME_JIMU_NET As String = Cylelix.BRA.Common.Common.PackageEnv.SecretariatNetEdition.Title
        Public Shared ReadOnly NCJ_APPLICATION_NAME_AC As String = Cylelix.BRA.Common.Common.PackageEnv.ProductACEdition.Title

        '前年度のxmlファイル名
        Public Shared ReadOnly NCJ_USERXMLNAMEOLD As String = "user_" & Cylelix.BRA.Common.Common.PackageEnv.PreviousPackageYear & ".xml"
        ''' <summary>
        ''' Built from PackageEnv.PreviousPackageYear in the same "user_"/"searchcondition_" + year
        ''' + ".xml" shape as the fixed names.
        ''' </summary>
        Public Shared ReadOnly NCJ_SEARCHCONDITIONXMLNAMEOLD As String = "searchcondition_" & Cylelix.BRA.Common.Common.PackageEnv.PreviousPackageYear & ".xml"

        '会計年度
        Public Shared ReadOnly NCJ_NENDO As String = Cylelix.BRA.Common.Common.PackageEnv.PreviousPackageYear
        ''' <summary>
        ''' Both year fields read PackageEnv.PreviousPackageYear and therefore always hold the same
        ''' value.
        ''' </summary>
        Public Shared ReadOnly NCJ_SINKOKU_NENDO As String = Cylelix.BRA.Common.Common.PackageEnv.PreviousPackageYear

        'ユーザーフォルダ
        Public Shared ReadOnly NCJ_USERDIRPATH_SEIHIN As String = Cylelix.BRA.Common.Common.PackageEnv.ProductEdition.ID

        ''' <summary>
        ''' Each user folder name comes from a different edition's ID.
        ''' </summary>
        Public Shared ReadOnly NCJ_USERDIRPATH_TAIKEN As String = Cylelix.BRA.Common.Common.PackageEnv.TrialEdition.ID

        Public Shared ReadOnly NCJ_USERDIRPATH_KS As String = Cylelix.BRA.Common.Common.PackageEnv.SingleCAEdition.ID

        Public Shared ReadOnly NCJ_USERDIRPATH_KT As String = Cylelix.BRA.Common.Common.PackageEnv.SingleREdition.ID

        Public Shared ReadOnly NCJ_USERDIRPATH_NET As String = Cylelix.BRA.Common.Common.PackageEnv.SecretariatNetEdition.ID

        Public Shared ReadOnly NCJ_USERDIRPATH_AC As String = Cylelix.BRA.Common.Common.PackageEnv.ProductACEdition.ID

        '******************************
        '印刷帳票用 用紙設定 上左マージン
        '******************************
        '上マージン
        Public Const NCJ_PAGEMARGIN_TOP_BB01_MIN As Decimal = 5D
        ''' <summary>
        ''' The top margin ranges for BB01 and BC01 are both 5 to 10.
        ''' </summary>
        Public Const NCJ_PAGEMARGIN_TOP_BB01_MAX As Decimal = 10D
        '左マージン
        Public Const NCJ_PAGEMARGIN_LEFT_BB01_MIN As Decimal = 5D
        ''' <summary>
        ''' The left margin maximum is 19.9 for BB01 but 17 for BC01, so a value of 18 fits only
        ''' BB01.
        ''' </summary>
        Public Const NCJ_PAGEMARGIN_LEFT_BB01_MAX As Decimal = 19.9D
        '上マージン
        Public Const NCJ_PAGEMARGIN_TOP_BC01_MIN As Decimal = 5D
        Public Const NCJ_PAGEMARGIN_TOP_BC01_MAX As Decimal = 10D
        '左マージン
        Public Const NCJ_PAGEMARGIN_LEFT_BC01_MIN As Decimal = 5D
        ''' <summary>
        ''' BC01 left margin upper bound.
        ''' </summary>
        Public Const NCJ_PAGEMARGIN_LEFT_BC01_MAX As Decimal = 17D

        ''' <summary>
        ''' A private constructor, together with NotInheritable, means no instance can be created,
        ''' so members are read only through the class name.
        ''' </summary>
        Private Sub New()
        End Sub

        '''''-----------------------------------
        '''''CB02 月別　合計残高試算表 表示モード
        '''''-----------------------------------
        Public Enum CB02_ViewMode
            ''' <summary>
            ''' The four quarters are 0 to 3, the first half is 4, the second half is 5 and the
            ''' whole year is 6.
            ''' </summary>
            SEASON1 = 0
            SEASON2 = 1
            SEASON3 = 2
            SEASON4 = 3
            FRONT_HARF_YEAR = 4
            BACK_HARF_YEAR = 5
            YEAR = 6
        End Enum

        ''' <summary>
        ''' Display modes 0 to 3, covering new, existing, existing pattern setting and delete.
        ''' </summary>
        Public Enum NCJBA01DisplayMode
            Shinki = 0
            Kizon = 1
            KizonJireiSettei = 2
            Sakujyo = 3
        End Enum

        ''' <summary>
        ''' Sub-account visibility: visible is 0 and hidden is 1.
        ''' </summary>
        Public Enum NCJ_HJKMKHJ
            HJKMKVISIBLE = 0
            HJKMKHIDE = 1
        End Enum

        ''' <summary>
        ''' Guide steps numbered 0 to 10 in input order, from date through category, content,
        ''' sub-account, detail, amount, debit tax and credit tax to summary and confirm. The next
        ''' step is the current value plus one, and CONFIRM is the last.
        ''' </summary>
        Public Enum NCJ_MENU_STATE
            TIME = 0
            TRHK_BR = 1
            TRHK_NY = 2
            TRHK_HJKMK = 3
            TRHK_DTL = 4
            TRHK_DTL_HJKMK = 5
            MONEY = 6
            KRKTZ_KBN = 7
            KSKTZ_KBN = 8
            SUMMARY = 9
            CONFIRM = 10
        End Enum

        '行スタイル
        Public Enum NCJ_ROW_STYLE
            ''' <summary>
            ''' As Integers, COMMON (1) and TOTAL (7) equal the strings NCJ_ROW_STYLE_COMMON and
            ''' NCJ_ROW_STYLE_TOTAL, so CInt(NCJ_ROW_STYLE.TOTAL).ToString() gives "7".
            ''' </summary>
            CLASSHEADER = 0
            COMMON = 1 '通常行
            COMMON_WITH_ASSISTANT = 2 '通常行(補助科目あり)表示
            COMMON_WITH_ASSISTANT_HIDE = 3 '通常行(補助科目あり)非表示
            ASSISTANT = 4 '補助科目
            SUM = 5 '集計
            SPACE = 6 '空行
            ''' <summary>
            ''' Highest row style value. Any number above 7 has no name in this enum.
            ''' </summary>
            TOTAL = 7 '合計行
        End Enum
    End Class
End Namespace
