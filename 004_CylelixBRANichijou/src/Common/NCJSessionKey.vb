Option Strict On
Option Explicit On
Option Infer On

Namespace Common

''' <summary>
''' NYXセッションキークラス
''' </summary>
''' <remarks>機能名.セッション変数を格納する目的を表す目的語で実装すること</remarks>
Public NotInheritable Class NCJSessionKey
#Region "共通 セッションKEY定数"
    ''' <summary>
    ''' Session entries are found by the exact key string, not by the constant name, so values must
    ''' stay unique unless two screens are meant to share one entry. Values use both the "NCJ.IF_"
    ''' and "NCJ.NCJ_IF_" forms, and only the full string matters. As with any Const, a changed
    ''' value reaches other assemblies only after they are rebuilt.
    ''' </summary>
    Public Const NCJ_IF_KHNJHTBL As String = "NCJ.IF_KhnjhTbl"
    ''' <summary>
    ''' NCJ_IF_SWKTBL, NCJ_IF_SWKTBL_BEFORE_KIKAN and NCJ_IF_SWK_SYS_SKJ_TBL hold three different
    ''' strings, so a table stored under one of them is not returned when reading through the other
    ''' two.
    ''' </summary>
    Public Const NCJ_IF_SWKTBL As String = "NCJ.IF_SwkTbl"
    Public Const NCJ_IF_SWKTBL_BEFORE_KIKAN As String = "NCJ.IF_SwkTbl_BeforeKian"
    Public Const NCJ_IF_SWK_SYS_SKJ_TBL As String = "NCJ.IF_SwksysskjTbl"
    Public Const NCJ_IF_KNJKMKTBL As String = "NCJ.IF_KnjkmkTbl"
    Public Const NCJ_IF_GNKSSNTBL As String = "NCJ.IF_GnkssnTbl"
    ''' <summary>
    ''' The three Ksn1 keys share the start of their strings but are matched whole, so each table
    ''' has to be stored and removed under its own constant, and clearing one leaves the other two
    ''' in place.
    ''' </summary>
    Public Const NCJ_IF_KSN1IPNTBL As String = "NCJ.IF_Ksn1ipnTbl"
    Public Const NCJ_IF_KSN1FDSNTBL As String = "NCJ.IF_Ksn1fdsnTbl"
    Public Const NCJ_IF_KSN1NGYTBL As String = "NCJ.IF_Ksn1ngyTbl"
    ''' <summary>
    ''' AB01 keeps its own entry apart from NCJ_IF_KNJKMKTBL; the two are independent.
    ''' </summary>
    Public Const NCJ_IF_AB01_KNJKMKTBL As String = "NCJ.IF_AB01KnjkmkTbl"
    ''' <summary>
    ''' This is one of three AB01 keys, with NCJ_IF_AB01_KNJKMKTBL and NCJ_IF_AB01_SELECTED_KMK.
    ''' NCJ_IF_LAB01_DATA further down carries LAB01, a different string, not a fourth AB01 entry.
    ''' </summary>
    Public Const NCJ_IF_AB01_DELKEY_DIPLAY As String = "NCJ.IF_AB01DelkeyDiplay"
    Public Const NCJ_IF_CDTBL As String = "NCJ.IF_CdTbl"
    Public Const NCJ_IF_MSGTBL As String = "NCJ.IF_MsgTbl"
    Public Const NCJ_IF_SKJFK_KMK_CD_LIST As String = "NCJ.IF_SkjfkKmkCdList"
    Public Const NCJ_IF_HISUKMK_CD_LIST As String = "NCN.IF_HisuKmkCdList"
    Public Const NCJ_IF_EMPTY_KNJKMK_CD_LIST As String = "NCJ.IF_EmptyKnjkmkCdList"
    ''' <summary>
    ''' NCJ_IF_KMK_SUB_CD_LIST and NCJ_IF_KMK_CD_LIST differ only by the Sub part of their strings,
    ''' yet they are two independent entries. NCJ_IF_KMKLIST further down is a third, stored as
    ''' NCJ.NCJ_IF_KmkList.
    ''' </summary>
    Public Const NCJ_IF_KMK_SUB_CD_LIST As String = "NCJ.IF_KmkSubCdList"
    Public Const NCJ_IF_KMK_CD_LIST As String = "NCJ.IF_KmkCdList"
    Public Const NCJ_IF_AB01_SELECTED_KMK As String = "NCJ.IF_AB01SelectedKmk"
    Public Const NCJ_IF_SHORI_KBN As String = "NCJ.IF_ShoriKbn"
    Public Const NCJ_IF_CLOSE_KBN As String = "NCJ.IF_CloseKbn"
    Public Const NCJ_IF_FOCUSED_KMK As String = "NCJ.IF_FocusedKmk"
    Public Const NCJ_IF_LAB01_DATA As String = "NCJ.IF_LAB01Data"
    ''' <summary>
    ''' NCJ_IF_FF01_SENIMOTO_GAMEN and NCJ_IF_FF01_SENIMOTO_GAMEN_MEI are two entries. Writing one
    ''' does not set the other, so a reader that needs both depends on both having been written.
    ''' </summary>
    Public Const NCJ_IF_FF01_SENIMOTO_GAMEN As String = "NCJ.IF_FF01SenimotoGamen"
    Public Const NCJ_IF_FF01_SENIMOTO_GAMEN_MEI As String = "NCJ.IF_FF01SenimotoGamenMei"
    ''' <summary>
    ''' The FG02 keys here and on the next line are separate from NCJ_IF_TO_FG02_KMK_LIST, whose
    ''' string is NCJ.IF_ToFg02KmkList. A list stored under that key is not seen through
    ''' NCJ_IF_FG02_SELECTED_KMK_LIST.
    ''' </summary>
    Public Const NCJ_IF_FG02_SENIMOTO_GAMEN As String = "NCJ.IF_FG02SenimotoGamen"
    Public Const NCJ_IF_FG02_SELECTED_KMK_LIST As String = "NCJ.IF_FG02SelectedKmkList"
    Public Const NCJ_IF_PREVIEW_REPORT As String = "NCJ.IF_PreviewReport"
    Public Const NCJ_IF_AB03_KNJKMK As String = "NCJ.IF_AB03Knjkmk"
    Public Const NCJ_IF_AB03_EXIST_HJKMK_CD_LIST As String = "NCJ.IF_AB03ExistHjkmkCdList"
    Public Const NCJ_IF_REPORT_PAGES As String = "NCJ.IF_ReportPages"
    ''' <summary>
    ''' The print settings from here to NCJ_IF_PRINT_KAIN_NO_FLG are eight separate entries. A
    ''' screen that hands on a full print setup has to store each one, because no sibling entry
    ''' fills in for a missing one.
    ''' </summary>
    Public Const NCJ_IF_PRINTER As String = "NCJ.IF_Printer"
    Public Const NCJ_IF_PRINT_HANI As String = "NCJ.IF_PrintHani"
    ''' <summary>
    ''' Start and end pages are two entries. A range of 3 to 5 is stored as 3 under the start key
    ''' and 5 under the end key, so a check that start does not exceed end has to read both.
    ''' </summary>
    Public Const NCJ_IF_PRINT_PAGE_START As String = "NCJ.IF_PrintPageStart"
    Public Const NCJ_IF_PRINT_PAGE_END As String = "NCJ.IF_PrintPageEnd"
    ''' <summary>
    ''' The date flag and the date string are kept apart. Clearing the flag leaves the stored date
    ''' string in place until that entry is written or removed itself.
    ''' </summary>
    Public Const NCJ_IF_PRINT_DATE_FLG As String = "NCJ.IF_PrintDateFlg"
    Public Const NCJ_IF_PRINT_DATE_STRING As String = "NCJ.IF_PrintDateString"
    Public Const NCJ_IF_PRINT_JGYNUSI_MEI_FLG As String = "NCJ.IF_PrintJgynusiMeiFlg"
    Public Const NCJ_IF_PRINT_KAIN_NO_FLG As String = "NCJ.IF_PrintKainNoFlg"
    ''' <summary>
    ''' FF01 and IE01 use their own strings, distinct from NCJ_IF_CLOSE_KBN. A value written under
    ''' one of these is not seen by readers of the shared close key, and the reverse.
    ''' </summary>
    Public Const NCJ_IF_FF01_CLOSE_KBN As String = "NCJ.IF_FF01_CloseKbn"
    Public Const NCJ_IF_IE01_CLOSE_KBN As String = "NCJ.IF_IE01_CloseKbn"
    Public Const NCJ_IF_HJKMK_STRK As String = "NCJ.IF_HjkmkStrk"
    ''' <summary>
    ''' NCJ_IF_STK_KBN and the four NCJ_IF_STK_TERM keys below are five independent entries. The
    ''' session does not tie the term, its index and its from and to values together, so they agree
    ''' only when the writer updates all of them.
    ''' </summary>
    Public Const NCJ_IF_STK_KBN As String = "NCJ.IF_StkKbn"
    Public Const NCJ_IF_GAMEN_ID As String = "NCJ.IF_GamenID"
    Public Const NCJ_IF_STK_TERM As String = "NCJ.IF_StkTerm"
    Public Const NCJ_IF_STK_TERM_INDEX As String = "NCJ.IF_StkTermIndex"
    Public Const NCJ_IF_STK_TERM_FROM As String = "NCJ.IF_StkTermFrom"
    Public Const NCJ_IF_STK_TERM_TO As String = "NCJ.IF_StkTermTo"
    ''' <summary>
    ''' The three temporary-table list keys differ by Zndk, GtbtSyke and GtbtZndk in their strings,
    ''' so they name three separate lists.
    ''' </summary>
    Public Const NCJ_IF_TMP_TBL_ZNDK_LIST As String = "NCJ.IF_TmpTblZndkList"
    Public Const NCJ_IF_TMP_TBL_GTBTSYKE_LIST As String = "NCJ.IF_TmpTblGtbtSykeList"
    Public Const NCJ_IF_TMP_TBL_GTBTZNDK_LIST As String = "NCJ.IF_TmpTblGtbtZndkList"
    Public Const NCJ_IF_SENISAKI_GAMENID As String = "NCJ.IF_SenisakiGameId"
    Public Const NCJ_IF_GAMEN_INI_FLG As String = "NCJ.IF_GamenIniFlg"
    Public Const NCJ_IF_PAGE_BREAK_TSUKITANI_FLG As String = "NCJ.IF_PageBreakTsukitaniFlg"
    Public Const NCJ_IF_PAGE_BREAK_KMKTANI_FLG As String = "NCJ.IF_PageBreakKmktaniFlg"
    Public Const NCJ_IF_PRINT_KMK_CD_FLG As String = "NCJ.IF_PrintKmkCdFlg"
    Public Const NCJ_IF_PRINT_AITE_KMK_CD_FLG As String = "NCJ.IF_PrintAiteKmkCdFlg"
    ''' <summary>
    ''' The stored string is NCJ.IF_ChkKaiszndkNashiFlg, which has a Chk part the constant name
    ''' lacks. The ARI counterpart on the next line has no Chk, and the two are separate entries.
    ''' </summary>
    Public Const NCJ_IF_KAISZNDK_NASHI_FLG As String = "NCJ.IF_ChkKaiszndkNashiFlg"
    Public Const NCJ_IF_KAISZNDK_ARI_FLG As String = "NCJ.IF_KaiszndkAriFlg"
    Public Const NCJ_IF_YOKIN_SUITOCHO_FLG As String = "NCJ.IF_YokinSuitochoFlg"
    Public Const NCJ_IF_SNTK_KMK_ALL_PRINT_FLG As String = "NCJ.IF_SntkKmkAllPrintFlg"
    Public Const NCJ_IF_GEKKEI_OUTPUT_FLG As String = "NCJ.IF_GekkeiOutputFlg"
    Public Const NCJ_IF_HJKNJKMKTBL As String = "NCJ.IF_HjknjkmkTbl"
    Public Const NCJ_IF_FH01_SWK_LIST As String = "NCJ.IF_FH01SwkList"
    Public Const NCJ_IF_SWK_KBN As String = "NCJ.IF_SwkKbn"
    ''' <summary>
    ''' NCJ_IF_SETKKN_STR_DATE and NCJ_IF_SETKKN_END_DATE are two entries, read and written on their
    ''' own like the print page range above.
    ''' </summary>
    Public Const NCJ_IF_SETKKN_STR_DATE As String = "NCJ.IF_SetKknStrDate"
    Public Const NCJ_IF_SETKKN_END_DATE As String = "NCJ.IF_SetKknEndDate"
    ''' <summary>
    ''' This value uses the NCJ.NCJ_IF_ form. A lookup spelled NCJ.IF_GymKbn would therefore find
    ''' nothing.
    ''' </summary>
    Public Const NCJ_IF_GYM_KBN As String = "NCJ.NCJ_IF_GymKbn"
    ''' <summary>
    ''' The BC01 and BA01 button flags below have their own strings, so setting this general flag
    ''' leaves them unchanged.
    ''' </summary>
    Public Const NCJ_IF_BUTTON_KBN_FLAG As String = "NCJ.IF_ButtonKbnFlag"
    Public Const NCJ_IF_BC01_BUTTON_KBN_FLAG As String = "NCJ.IF_BC01ButtonKbnFlag"
    Public Const NCJ_IF_BA01_BUTTON_KBN_FLAG As String = "NCJ.IF_BA01ButtonKbnFlag"
    Public Const NCJ_IF_HYOJ_MD_START_VALUE As String = "NCJ.IF_HyojMdStartValue"
    Public Const NCJ_IF_FB01LIST As String = "NCJ.IF_FB01List"
    Public Const NCJ_IF_KMKLIST As String = "NCJ.NCJ_IF_KmkList"
    ''' <summary>
    ''' The KRKT and KSKT keys pair a kmk code with a hjo kmk code, four entries in all. A code and
    ''' its hjo code are not linked, so changing one leaves the other as it was last written.
    ''' </summary>
    Public Const NCJ_IF_KRKT_KMK_CODE As String = "NCJ.IF_KrktKmkCode"
    Public Const NCJ_IF_KSKT_KMK_CODE As String = "NCJ.IF_KsktKmkCode"
    Public Const NCJ_IF_KRKT_HJO_KMK_CODE As String = "NCJ.IF_KrktHjoKmkCode"
    Public Const NCJ_IF_KSKT_HJO_KMK_CODE As String = "NCJ.IF_KsktHjoKmkCode"
    Public Const NCJ_IF_TKYO As String = "NCJ.NCJ_IF_TkYo"
    Public Const NCJ_IF_CSV_FILE_NAME As String = "NCJ.NCJ_IF_CsvFileName"
    Public Const NCJ_IF_OUT_DATA As String = "NCJ.NCJ_IF_OutData"
    Public Const NCJ_IF_FKG_KBN As String = "NCJ.NCJ_IF_FkgKbn"
    ''' <summary>
    ''' NCJ_IF_SWKJRTBL and NCJ_IF_SELECTED_SWKJR_JH further down are distinct strings, so storing
    ''' under the selected key does not alter the stored table.
    ''' </summary>
    Public Const NCJ_IF_SWKJRTBL As String = "NCJ.NCJ_IF_SwkjrTbl"
    ''' <summary>
    ''' This string is identical to NCJ_IF_BA01_SNIMTO_GAMEN_ID, so IK01 and BA01 read and write one
    ''' session entry. Storing a value through either constant replaces the value stored through the
    ''' other.
    ''' </summary>
    Public Const NCJ_IF_IK01_SNIMTO_GAMEN_ID As String = "NCJ.NCJ_IF_SnimtoGamenId"
    Public Const NCJ_IF_SELECTED_SWKJR_JH As String = "NCJ.NCJ_IF_SelectedSwkjrJh"
    Public Const NCJ_IF_PSW_CONFORM_FLG As String = "NCJ.NCJ_IF_PswConformFlg"
    Public Const NCJ_IF_IDXTBL As String = "NCJ.IF_IdxTbl"
    Public Const NCJ_IF_TO_FG02_KMK_LIST As String = "NCJ.IF_ToFg02KmkList"
    ''' <summary>
    ''' Same string as NCJ_IF_IK01_SNIMTO_GAMEN_ID; see the note there.
    ''' </summary>
    Public Const NCJ_IF_BA01_SNIMTO_GAMEN_ID As String = "NCJ.NCJ_IF_SnimtoGamenId"
    ''' <summary>
    ''' NCJ_IF_BA01_SNI uses NCJ.NCJ_IF_Sni. This differs from the string shared by the IK01 and
    ''' BA01 SnimtoGamenId keys above, so it is its own entry.
    ''' </summary>
    Public Const NCJ_IF_BA01_SNI As String = "NCJ.NCJ_IF_Sni"
    Public Const NCJ_IF_IB01_LIST As String = "NCJ.IF_IB01List"
    ''' <summary>
    ''' The IB01 keys here and further down, including the IB01A, IB01B, IB01E and IB01F variants,
    ''' all have distinct strings. For example, NCJ_IF_IB01_LIST and NCJ_IF_IB01_BATCH_LIST hold two
    ''' separate lists.
    ''' </summary>
    Public Const NCJ_IF_IB01_BATCH_LIST As String = "NCJ.IF_IB01BatchList"
    Public Const NCJ_IF_IB01_DONOTOVERRIDE As String = "NCJ.IF_IB01DoNotOverride"
    Public Const NCJ_IF_IB01_CONVERTKICHOUTOKESSANSHO As String = "NCJ.IF_IB01ConvertKichouToKessansho"
    ''' <summary>
    ''' This is a separate entry from NCJ_IF_IDXTBL; updating one leaves the other as it was.
    ''' </summary>
    Public Const NCJ_IF_IDXTBL_ALL As String = "NCJ.IF_IdxTblAll"
    ''' <summary>
    ''' NCJ_IF_SWK_HENSHUMOTO_FLG and NCJ_IF_SKJMT_HENSHUMOTO_FLG further down are two flags with
    ''' different strings.
    ''' </summary>
    Public Const NCJ_IF_SWK_HENSHUMOTO_FLG As String = "NCJ.IF_SwkHenshumotoFlg"
    Public Const NCJ_IF_GAMEN_HYOJI_MODE As String = "NCJ.IF_GamenHyojiMode"
    Public Const NCJ_IF_GAMEN_HYOJI_JUN As String = "NCJ.IF_GamenHyojiJun"
    ''' <summary>
    ''' The constant name lacks the IF_ part, but its string is NCJ.IF_ShokiHyoji like its
    ''' neighbours, and only the string decides the entry.
    ''' </summary>
    Public Const NCJ_SHOKI_HYOJI As String = "NCJ.IF_ShokiHyoji"
    Public Const NCJ_IF_TOROKUKAISHI_GYO As String = "NCJ.IF_TorokukaishiGyo"
    Public Const NCJ_IF_TRHK_BR As String = "NCJ.IF_TrhkBr"
    ''' <summary>
    ''' NCJ_IF_NYRYKLOCKTBL and NCJ_IF_NYRYKLOCKMODE are separate entries, so either one can be
    ''' present without the other.
    ''' </summary>
    Public Const NCJ_IF_NYRYKLOCKTBL As String = "NCJ.IF_NyryklockTbl"
    Public Const NCJ_IF_NYRYKLOCKMODE As String = "NCJ.IF_NyryklockMode"
    ''' <summary>
    ''' NCJ_IF_KOSHIN_FLG, NCJ_IF_BA01GAMEN_KOSHIN_FLG and NCJ_IF_BA01_KOSHIN_FLG are three separate
    ''' entries. The two BA01 keys have different strings, so writing one does not update the other.
    ''' </summary>
    Public Const NCJ_IF_KOSHIN_FLG As String = "NCJ.IF_KoshinFlg"
    Public Const NCJ_IF_BA01GAMEN_KOSHIN_FLG As String = "NCJ.IF_Ba01Gamen_KoshinFlg"
    Public Const NCJ_IF_BA01_KOSHIN_FLG As String = "NCJ.IF_BA01_KoshinFlg"
    Public Const NCJ_IF_SBRKMZMSWKTBL As String = "NCJ.IF_SbrkmzmSwkTbl" '共通税抜税込
    Public Const NCJ_IF_SEL_KSN_SRI_SWK As String = "NCJ.IF_SelKsnSriswk" '共通税金計算の設定選択された処理
    Public Const NCJ_IF_SELECTFLAG As String = "NCJ.IF_SelectFlag"
    ''' <summary>
    ''' The stored string ends in Flag, not Flg, and is distinct from both NCJ_IF_IDXTBL and
    ''' NCJ_IF_IDXTBL_ALL.
    ''' </summary>
    Public Const NCJ_IF_INDEX_ZUMI_FLG As String = "NCJ.IF_IdxZumiFlag"
    ''' <summary>
    ''' NCJ_IF_FILE_UPDATE_DATE and NCJ_IF_FILETIME further down are different strings, so a value
    ''' written under one is not returned by the other.
    ''' </summary>
    Public Const NCJ_IF_FILE_UPDATE_DATE As String = "NCJ.IF_FileUpdateDate"
    Public Const NCJ_IF_HOZONSAKI As String = "NCJ.IF_HozonSaki"
    Public Const NCJ_IF_FILE_NAME As String = "NCJ.IF_FileName"
    Public Const NCJ_IF_KAIKNEND As String = "NCJ.IF_KaikNend"
    ''' <summary>
    ''' Both NAME constants map to strings that end in Mei. Code that spells out a key has to match
    ''' the string, not the constant name.
    ''' </summary>
    Public Const NCJ_IF_JGYNUSI_NAME As String = "NCJ.IF_JgynusiMei"
    Public Const NCJ_IF_GYSH_NAME  As String = "NCJ.IF_GyshMei"
    Public Const NCJ_IF_TKYJRTBL As String = "NCJ.IF_TkyjrTbl"
    Public Const NCJ_IF_BA01_SWK_LIST As String = "NCJ.IF_BA01SwkList"
    ''' <summary>
    ''' Year, month and day for BA01 are three separate entries. Nothing here joins them, so if only
    ''' one is updated, an older month can stay beside a newly written year.
    ''' </summary>
    Public Const NCJ_IF_YEAR_TO_BA01 As String = "NCJ.IF_Year_To_BA01"
    Public Const NCJ_IF_MONTH_TO_BA01 As String = "NCJ.IF_Month_To_BA01"
    Public Const NCJ_IF_DAY_TO_BA01 As String = "NCJ.IF_Day_To_BA01"
    Public Const NCJ_IF_KJBNTBL As String = "NCJ.IF_KjbnTbl"
    Public Const NCJ_IF_ROWADDED As String = "NCJ.IF_RowAdded"
    ''' <summary>
    ''' The IN02 and JD02 lists for BA01 are each separate from NCJ_IF_BA01_SWK_LIST, so the three
    ''' lists coexist and none of them overwrites another.
    ''' </summary>
    Public Const NCJ_IF_IN02_TO_BA01_SWK_LIST As String = "NCJ.IF_IN02ToBA01SwkList"
    Public Const NCJ_IF_JD02_TO_BA01_SWK_LIST As String = "NCJ.IF_JD02ToBA01SwkList"
    Public Const NCJ_IF_GNKSS_SWK_LIST As String = "NCJ.IF_GnkssnSwkList"
    Public Const NCJ_IF_CHKDATE_FLG As String = "NCJ.IF_chkDateFlg"
    Public Const NCJ_IF_CHKSHHZKBN_FLG As String = "NCJ.IF_chkShhzKbnFlg"
    ''' <summary>
    ''' The stored string is NCJ.IF_swkSysSkjDataList, which differs from NCJ.IF_SwksysskjTbl used
    ''' by NCJ_IF_SWK_SYS_SKJ_TBL. These are two entries despite the similar names.
    ''' </summary>
    Public Const NCJ_IF_JYUFUKU_SWK_LIST As String = "NCJ.IF_swkSysSkjDataList"
    Public Const NCJ_IF_SKJMT_HENSHUMOTO_FLG As String = "NCJ.IF_SkjmtHenshumotoFlg"
    Public Const NCJ_IF_GEKKEIHYOJI_FLG As String = "NCJ.IF_GekkeihyojiFlg"
    Public Const NCJ_IF_HOJO_KMK_MODE As String = "NCJ.IF_HojoKmkMode"
    ''' <summary>
    ''' NCJ_IF_TITLE_KMK, NCJ_IF_TITLE_KMK_LIST and NCJ_IF_BCBG_TITLE_KMKCD further down are three
    ''' separate entries.
    ''' </summary>
    Public Const NCJ_IF_TITLE_KMK As String = "NCJ.IF_TitleKmk"
    Public Const NCJ_IF_TITLE_KMK_LIST As String = "NCJ.IF_TitleKmkList"
    Public Const NCJ_IF_SKJMT_LIST As String = "NCJ.IF_SkjmtList"
    Public Const NCJ_IF_HA01_KOUSIN_FLG As String = "NCJ.IF_HA01_Kousin_Flg"
    Public Const NCJ_IF_IB01B_STATUS As String = "NCJ.IF_IB01B_Status"
    Public Const NCJ_IF_IB01_DO_TAIHI As String = "NCJ.IF_IB01_DoTaihi"
    Public Const NCJ_IF_IB01_CONN_PATH As String = "NCJ.IF_IB01_ConnPath"
    Public Const NCJ_IF_IB01_CONN_STATE As String = "NCJ.IF_IB01_ConnState"
    ''' <summary>
    ''' NCJ_IF_BTN_FLG is stored as NCJ.IF_BTN_FLG. It does not share an entry with
    ''' NCJ_IF_BUTTON_KBN_FLAG or with that flag's BC01 and BA01 variants.
    ''' </summary>
    Public Const NCJ_IF_BTN_FLG As String = "NCJ.IF_BTN_FLG"
    Public Const NCJ_IF_PARENT_FORM As String = "NCJ.IF_PARENT_Form"
    Public Const NCJ_IF_DATA_UPDATING As String = "NCJ.IF_Data_Updating"
    Public Const NCJ_IF_NEW_FOLDER_PATH As String = "NCJ.IF_New_Folder_Path"
    Public Const NCJ_IF_EA01_TYUDAN_FLG As String = "NCJ.IF_EA01_TYUDAN_FLG"
    ''' <summary>
    ''' The minus flag and the minus line are two entries, so the line value can stay stored after
    ''' the flag is cleared.
    ''' </summary>
    Public Const NCJ_IF_FIRT_MINUS_FLG As String = "NCJ.IF_FIRT_MINUS_FLG"
    Public Const NCJ_IF_FIRST_MINUS_LINE As String = "NCJ.IF_FIRST_MINUS_LINE"
    Public Const NCJ_IF_IB01A_SEARCH_FLG As String = "NCJ.IF_IB01A_SEARCH_FLG"
    Public Const NCJ_IF_IB01B_SEARCH_FLG As String = "NCJ.IF_IB01B_SEARCH_FLG"
    Public Const NCJ_IF_IB01E_SEARCH_FLG As String = "NCJ.IF_IB01E_SEARCH_FLG"
    Public Const NCJ_IF_IB01F_SEARCH_FLG As String = "NCJ.IF_IB01F_SEARCH_FLG"
    ''' <summary>
    ''' The keys from here to NCJ_IF_F11_KENSAKU_FLG use upper-case strings. Code that spells a key
    ''' out instead of using the constant has to copy the string exactly as written.
    ''' </summary>
    Public Const NCJ_IF_BX_TYBNYRYK_FLG As String = "NCJ.IF_BX_TYBNYRYK_FLG"
    Public Const NCJ_IF_CX_TYHYSYTRYK_FLG As String = "NCJ.IF_CX_TYHYSYTRYK_FLG"
    Public Const NCJ_IF_JX_SYKYKSSNTURK_FLG As String = "NCJ.IF_JX_SYKYKSSNTURK_FLG"
    Public Const NCJ_IF_AA01_KNGGNKEDIT_FLG As String = "NCJ.IF_AA01_KNGGNKEDIT_FLG"
    Public Const NCJ_IF_KRKS_OVERWRITE_FLG As String = "NCJ.IF_KRKS_OVERWRITE_FLG"
    Public Const NCJ_IF_AX_SYKSTY_FLG As String = "NCJ.IF_AX_SYKSTY_FLG"
    Public Const NCJ_IF_F11_KENSAKU_FLG As String = "NCJ.IF_F11_KENSAKU_FLG"
    Public Const NCJ_IF_DPI As String = "NCJ.IF_DPI"
    Public Const NCJ_IF_FILETIME As String = "NCJ.IF_FileTime"
    Public Const NCJ_IF_HA01_SHOKI_FLG As String = "NCJ.IF_HA01_Shoki_Flg"
    Public Const NCJ_IF_SSK_CD_LIST As String = "NCJ.IF_SskCdList"
    Public Const NCJ_IF_SSK_CD_LIST_WITH_NAME As String = "NCJ.IF_SskCdListWithName"
    Public Const NCJ_IF_BCBG_TITLE_KMKCD As String = "NCJ.IF_BCBG_TitleKmkCd"
    ''' <summary>
    ''' Page left and page top are separate entries, so a position of left 10 and top 20 is stored
    ''' as two values under two keys.
    ''' </summary>
    Public Const NCJ_IF_PAGELEFT As String = "NCJ.IF_PAGELEFT"
    Public Const NCJ_IF_PAGETOP As String = "NCJ.IF_PAGETOP"
    Public Const NCJ_IF_IB01E_KRKSTODIR As String = "NCJ.IF_IB01E_KRKSTODIR"
    Public Const NCJ_IF_RENZOKUHARITUKE_KBN As String = "NCJ.NCJ_IF_RENZOKUHARITUKE_KBN"   '継続振付区分
    Public Const NCJ_IF_TOBIDASHI_FLG As String = "NCJ.NCJ_IF_TOBIDASHI_FLG"  '科目選択画面の仕訳登録科目一覧データ取得時に、取引データから仕訳登録科目を取得する場合です
    Public Const NCJ_IF_NEWERSDFDATA_FLG As String = "NCJ.NCJ_IF_NEWERSDFDATA_FLG" '最新のSDFデータを取得するかのフラグ
#End Region

#Region "AA01 基本情報入力画面 セッションKEY定数"
    ''' <summary>
    ''' These AA01 keys are separate from the shared NCJ_IF_KHNJHTBL entry, so data stored here does
    ''' not replace the common table.
    ''' </summary>
    Public Const NCJ_IF_AA01_SHINKI_ZEIKUBUN_LIST As String = "NCJ.NCJ_IF_AA01_SHINKI_ZEIKUBUN_LIST"
    ''' <summary>
    ''' Both AA01 keys begin with NCJ.NCJ_IF_AA01_SHINKI_ but are matched whole, so the Zeikubun
    ''' list and this table are two entries.
    ''' </summary>
    Public Const NCJ_IF_AA01_SHINKI_KHNJHTBL As String = "NCJ.NCJ_IF_AA01_SHINKI_KHNJHTBL"
#End Region
#Region "A001非同期 新規ファイル作成時用 セッションKEY定数"
    ''' <summary>
    ''' The A001 string differs from the AA01 keys above, so this entry is stored and read on its
    ''' own.
    ''' </summary>
    Public Const NCJ_IF_A001_SHINKI_SWKJR As String = "NCJ.NCJ_IF_A001_SHINKI_SWKJR"
#End Region
    ''' <summary>
    ''' The private constructor keeps the class from being instantiated; it only groups constants.
    ''' </summary>
    Private Sub New()
    End Sub
End Class
End Namespace
