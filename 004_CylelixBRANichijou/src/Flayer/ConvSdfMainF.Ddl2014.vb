' Runs the 2014 schema upgrade on the local SQL Server Compact database, using one connection
' taken from DBConnection and shared by every step. The single method in this part of ConvSdfMainF
' issues SQL through execSQL and passes table, column and key names to addColumn, dropColumn,
' setAlterColumn, changePk and setPk. It creates the rate control table T014 and hands extra money
' columns for several tax report tables. It names a large set of T304_knisrhum columns for
' dropColumn and empties T311 and T313 to T324 so that zeiritsu_kubun can join each key. It then
' creates the intermediate tables numbered from T332 to T346, closes the database and calls
' ExecDDL2015toNewest last.
Imports GrapeCity.Win.MultiRow
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Flayer
Imports GrapeCity.Win.MultiRow.InputMan
Imports NXLogger.Logger
Imports Cylelix.BRA.Nichijou.Common
Imports NXDateFormat.DateFormat
Imports NXMessage.Message

Namespace Flayer
Partial Public Class ConvSdfMainF

#Region "Execute DDL"

    '2014年度に追加するDDL
    Private Sub ExecDDL2014toNewest()
        ' Every step below uses this one connection cn. Most helpers take it as their last
        ' argument, but setPk takes it second, followed by the key column names. It stays in use
        ' until CloseDB near the end of the method.
        Dim cn As SqlCeConnection = DBConnection.GetConnection

        ' Sql is reused as a buffer. Each CREATE TABLE begins with a plain assignment and grows
        ' with &=, and each DELETE overwrites it. A new statement must start with = rather than
        ' &=, or it would be appended to the previous statement's text.
        Dim Sql As String

        '---大ハンス機能印刷３_1追加
        '税区分制御_マスタ
        Sql = " CREATE TABLE T014_zeikubun_seigyo("
        ' Each fragment ends with a comma and the next begins with spaces, so plain concatenation
        ' gives one comma-separated column list. Dropping a trailing comma would glue two
        ' definitions together. TINYINT keeps zeiritsu_kubun within 0 to 255.
        Sql &= "  zeiritsu_kubun                 TINYINT              NOT NULL,"
        Sql &= "  zeiritsu_name                  NVARCHAR(40)        ,"
        ' The from/to pair is TINYINT as well, so any code range stored here lies within 0 to 255
        ' at both ends.
        Sql &= "  zeikubun_code_range_from       TINYINT             ,"
        Sql &= "  zeikubun_code_range_to         TINYINT             ,"
        ' BIT holds 0 or 1. Because it is not declared NOT NULL, it can also be NULL.
        Sql &= "  tekiyo_umu                     BIT                 ,"
        Sql &= "  saishukoshin_date              DATETIME            ,"
        Sql &= "  saishukoshin_user              NVARCHAR(40)        ,"
        ' Appending an empty string changes nothing. The column list already ends with a comma, so
        ' the PRIMARY KEY clause follows saishukoshin_user directly.
        Sql &= ""
        ' A key on zeiritsu_kubun alone allows exactly one row per rate division, so inserting a
        ' second row with the same kubun value is rejected.
        Sql &= "  PRIMARY KEY( zeiritsu_kubun )"
        Sql &= ") ;"

        ' The statement has no existence check, so T014_zeikubun_seigyo must not already exist for
        ' this CREATE to succeed.
        Call execSQL(Sql, cn)

        '消費税申告書
        '付表二
        'カム2印刷４の前に追加
        Call addColumn("T206_snkb42", "h23blu_yokengaito_junsonshitsu_sanrin_igai_A_kngk", "money", cn)
        ' The T206_snkb42 columns in this group come as A, B and C triples under two prefixes, blu
        ' and wht, all typed money. The type is given as DDL text, so it must be a type string the
        ' database accepts.
        Call addColumn("T206_snkb42", "h23blu_yokengaito_junsonshitsu_sanrin_igai_B_kngk", "money", cn)
        Call addColumn("T206_snkb42", "h23blu_yokengaito_junsonshitsu_sanrin_igai_C_kngk", "money", cn)
        Call addColumn("T206_snkb42", "h23wht_yokengaito_tokuteijunsonshitsu_sanrin_igai_A_kngk", "money", cn)
        Call addColumn("T206_snkb42", "h23wht_yokengaito_tokuteijunsonshitsu_sanrin_igai_B_kngk", "money", cn)
        Call addColumn("T206_snkb42", "h23wht_yokengaito_tokuteijunsonshitsu_sanrin_igai_C_kngk", "money", cn)
        '付表四
        Call addColumn("T206_snkb42", "krks_4nen_yy", "nchar(2)", cn)
        ' Each 4nen item is one nchar(2) year column followed by A, B and C money amounts.
        ' nchar(2) is fixed-length, so a one-character year is stored padded to two characters.
        Call addColumn("T206_snkb42", "hsijsnst_aosr_4nen_A_kngk", "money", cn)
        Call addColumn("T206_snkb42", "hsijsnst_aosr_4nen_B_kngk", "money", cn)
        Call addColumn("T206_snkb42", "hsijsnst_aosr_4nen_C_kngk", "money", cn)
        Call addColumn("T206_snkb42", "krks_zts_snshts_tkti_4nen_A_kngk", "money", cn)
        Call addColumn("T206_snkb42", "krks_zts_snshts_tkti_4nen_B_kngk", "money", cn)
        Call addColumn("T206_snkb42", "krks_zts_snshts_tkti_4nen_C_kngk", "money", cn)
        ' The 5nen group follows the 4nen layout but passes only A and B amounts for both items.
        ' No 5nen C column is named anywhere here.
        Call addColumn("T206_snkb42", "krks_5nen_yy", "nchar(2)", cn)
        Call addColumn("T206_snkb42", "hsijsnst_aosr_5nen_A_kngk", "money", cn)
        Call addColumn("T206_snkb42", "hsijsnst_aosr_5nen_B_kngk", "money", cn)
        Call addColumn("T206_snkb42", "krks_zts_snshts_tkti_5nen_A_kngk", "money", cn)
        Call addColumn("T206_snkb42", "krks_zts_snshts_tkti_5nen_B_kngk", "money", cn)

        '売上割合（付表五の二）対応　テーブル追加・変更
        '課税売上げにかかる対価の返還金額の計算表
        '内訳書（分配集計）
        Call addColumn("T302_knisnk", "uchiwake_kazeihyojun_gaku_6p3pc", "money", cn)
        ' T302_knisnk gets four money columns. The same four names and type are passed for
        ' T305_ipnsnk further down, so both tables gain a matching set.
        Call addColumn("T302_knisnk", "uchiwake_shohi_zei_gaku_6p3pc", "money", cn)
        Call addColumn("T302_knisnk", "uchiwake_chiho_kazeihyojun_zei_gaku_4pc", "money", cn)
        Call addColumn("T302_knisnk", "uchiwake_chiho_kazeihyojun_zei_gaku_6p3pc", "money", cn)
        '消費税申告書・４（勘定科目内訳明細書）
        '消費税資料・不課税取引 追加作成
        '消費税資料・課税資産譲渡等の対価の額 追加作成
        '消費税明細書・納付すべき消費税額 追加作成
        '不足額に係る消費税の地方消費税を控除する額 追加作成
        '使用料等の収入の対価の額（軽減税率の対象、旧税率（6.3% ・6.24%）分） 追加作成
        '印刷時に作成するため、行を追加しない
        Call dropColumn("T304_knisrhum", "d1jgy_A_jdn_kngk", cn)
        ' The names in this group follow one grid. For each of d1jgy to d5jgy and for gk, there
        ' are positions A to E in jdn and kdn variants, ten names per prefix. d4jgy adds gymssnjot
        ' columns for A and E, for 62 dropColumn calls in all.
        Call dropColumn("T304_knisrhum", "d1jgy_B_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_C_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_D_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_E_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_A_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_B_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_C_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_D_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_E_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_A_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_B_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_C_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_D_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_E_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_A_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_B_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_C_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_D_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_E_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_A_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_B_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_C_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_D_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_E_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_A_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_B_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_C_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_D_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_E_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_A_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_B_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_C_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_D_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_E_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_A_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_B_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_C_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_D_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_E_kdn_kngk", cn)
        ' Only d4jgy carries gymssnjot names in this grid, and only for positions A and E.
        Call dropColumn("T304_knisrhum", "d4jgy_A_gymssnjot_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_E_gymssnjot_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_A_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_B_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_C_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_D_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_E_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_A_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_B_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_C_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_D_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_E_kdn_kngk", cn)
        ' The gk_ prefix repeats the same A to E, jdn and kdn pattern as the d1jgy to d5jgy names,
        ' ten columns.
        Call dropColumn("T304_knisrhum", "gk_A_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "gk_B_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "gk_C_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "gk_D_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "gk_E_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "gk_A_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "gk_B_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "gk_C_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "gk_D_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "gk_E_kdn_kngk", cn)
        '使用料等の収入の対価の額（軽減税率の対象、旧税率（6.3% ・6.24%）分） 追加作成
        '課税売上げとならない項目に係る対価の額
        '決算書の内容に応じ列変更
        Call dropColumn("T304_knisrhum", "d1jgy_1_mei", cn)
        ' This second grid differs from the first. Each of d1jgy to d5jgy has three numbered
        ' lines, _1 to _3, and each line is a mei text column with A, B and C amounts. Each prefix
        ' also has A to C _gk_ totals, so fifteen names per prefix.
        Call dropColumn("T304_knisrhum", "d1jgy_1_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_1_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_1_C_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_2_mei", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_2_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_2_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_2_C_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_3_mei", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_3_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_3_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_3_C_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_A_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_B_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "d1jgy_C_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_1_mei", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_1_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_1_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_1_C_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_2_mei", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_2_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_2_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_2_C_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_3_mei", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_3_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_3_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_3_C_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_A_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_B_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "d2jgy_C_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_1_mei", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_1_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_1_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_1_C_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_2_mei", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_2_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_2_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_2_C_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_3_mei", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_3_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_3_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_3_C_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_A_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_B_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "d3jgy_C_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_1_mei", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_1_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_1_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_1_C_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_2_mei", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_2_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_2_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_2_C_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_3_mei", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_3_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_3_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_3_C_kngk", cn)
        ' Unlike the gymssnjot names in the first grid, this one has no position letter in its
        ' name.
        Call dropColumn("T304_knisrhum", "d4jgy_gymssnjot_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_A_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_B_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "d4jgy_C_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_1_mei", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_1_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_1_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_1_C_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_2_mei", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_2_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_2_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_2_C_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_3_mei", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_3_A_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_3_B_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_3_C_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_A_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_B_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "d5jgy_C_gk_kngk", cn)
        ' After the per-prefix names come the jgy_ A to C totals. Next are fourteen kntr_ names:
        ' an overall jdn/kdn pair, one pair for each of d1jgy to d5jgy, and a kzgai pair. Two
        ' menz_ and four ksdr_ names follow, for 99 dropColumn calls in this group.
        Call dropColumn("T304_knisrhum", "jgy_A_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "jgy_B_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "jgy_C_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "kntr_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "kntr_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "kntr_d1jgy_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "kntr_d1jgy_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "kntr_d2jgy_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "kntr_d2jgy_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "kntr_d3jgy_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "kntr_d3jgy_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "kntr_d4jgy_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "kntr_d4jgy_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "kntr_d5jgy_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "kntr_d5jgy_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "kntr_kzgai_jdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "kntr_kzgai_kdn_kngk", cn)
        Call dropColumn("T304_knisrhum", "menz_urag_kngk", cn)
        Call dropColumn("T304_knisrhum", "menz_urag_hnkn_kngk", cn)
        ' These four ksdr_ names reappear as MONEY columns of T340, which is keyed by
        ' surrogate_key and zeiritsu_kubun. There the amounts are held once per rate row rather
        ' than once per T304 row.
        Call dropColumn("T304_knisrhum", "ksdr_kaish_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "ksdr_kaish_shohz_kngk", cn)
        Call dropColumn("T304_knisrhum", "ksdr_gk_kngk", cn)
        Call dropColumn("T304_knisrhum", "ksdr_shohz_kngk", cn)

        ' These are the same four column names and money type as passed for T302_knisnk.
        Call addColumn("T305_ipnsnk", "uchiwake_kazeihyojun_gaku_6p3pc", "money", cn)
        Call addColumn("T305_ipnsnk", "uchiwake_shohi_zei_gaku_6p3pc", "money", cn)
        Call addColumn("T305_ipnsnk", "uchiwake_chiho_kazeihyojun_zei_gaku_4pc", "money", cn)
        Call addColumn("T305_ipnsnk", "uchiwake_chiho_kazeihyojun_zei_gaku_6p3pc", "money", cn)
        '使用料等の収入の対価の額（軽減税率の対象、旧税率（6.3% ・6.24%）分） 追加作成
        Call addColumn("T305_ipnsnk", "uchiwake_chiho_kazeihyojun_nini_zeiritsu_mei", "nvarchar(4) DEFAULT NULL", cn)
        '住民税・事業税に係る事業税の課税標準額に対する消費税額の計算 追加作成
        Call addColumn("T305_ipnsnk", "uchiwake_chiho_kazeihyojun_zei_gaku_nini_gaku", "money", cn)
        ''****** add start 20191018 軽減税率対応
        ''消費税集計表(個別)
        Call addColumn("T310_ipnjytkih", "zeiritsu_kubun", "tinyint DEFAULT NULL", cn)
        ' T310_ipnjytkih gets zeiritsu_kubun as a nullable tinyint, with no prior DELETE and no
        ' key change. Its existing rows therefore stay, with NULL in the new column. This differs
        ' from the tables that follow.
        Call addColumn("T310_ipnjytkih", "syk_kmk6_kngk", "money", cn)
        ''消費税一般集計表
        Sql = "DELETE FROM T311_ipnjytgki;"
        ' T311_ipnjytgki is emptied first because zeiritsu_kubun is next made NOT NULL and put
        ' into the key. Any old rows would hold NULL in the new column, which neither NOT NULL nor
        ' a primary key accepts. Every row stored here before this point is removed.
        Call execSQL(Sql, cn)
        '--主キー設定
        Call addColumn("T311_ipnjytgki", "zeiritsu_kubun", "tinyint", cn)
        ' The column is added as nullable and only then altered to NOT NULL, and on the empty
        ' table the alter has no rows to check. Calling setAlterColumn before addColumn would
        ' target a column that does not exist yet.
        Call setAlterColumn("T311_ipnjytgki", "zeiritsu_kubun", "tinyint NOT NULL", cn)
        Call addColumn("T311_ipnjytgki", "syk_kmk6_kngk", "money", cn)
        ' changePk runs before setPk on the same table, and setPk then receives the full key list
        ' with zeiritsu_kubun after jgynusi_mei. Two rows may now share kaik_nen_date,
        ' jgynusi_mei, ksnhysyk_kbn and idx_cd if their zeiritsu_kubun differs, for example 1 and
        ' 2.
        Call changePk("T311_ipnjytgki", cn)
        setPk("T311_ipnjytgki", cn, "kaik_nen_date", "jgynusi_mei", "zeiritsu_kubun", "ksnhysyk_kbn", "idx_cd")
        '----------------------------------------------
        Call addColumn("T312_ipnkztrhkngksyk", "chosei_kazeiwari_hendo_5pc", "money", cn)
        ' T312_ipnkztrhkngksyk only gets 5pc and 8pc money pairs. It is not emptied and its key is
        ' untouched, so existing rows keep their values and hold NULL in these columns.
        Call addColumn("T312_ipnkztrhkngksyk", "chosei_kazeiwari_hendo_8pc", "money", cn)
        Call addColumn("T312_ipnkztrhkngksyk", "chosei_gyomutenyo_5pc", "money", cn)
        Call addColumn("T312_ipnkztrhkngksyk", "chosei_gyomutenyo_8pc", "money", cn)
        ' Each table from T313 to T324 repeats the T311 sequence in this order: delete all rows,
        ' add zeiritsu_kubun as tinyint, alter it to NOT NULL, call changePk, then call setPk with
        ' a key list that includes it. A table converted the same way needs all five steps in this
        ' order.
        Sql = "DELETE FROM T313_ipnkshurhar;"
        Call execSQL(Sql, cn)
        '--主キー設定
        Call addColumn("T313_ipnkshurhar", "zeiritsu_kubun", "tinyint", cn)
        Call setAlterColumn("T313_ipnkshurhar", "zeiritsu_kubun", "tinyint NOT NULL", cn)
        Call changePk("T313_ipnkshurhar", cn)
        ' This key adds kmk_cd and hj_kmk_cd after ksnhysyk_kbn, giving seven columns. T316, T319
        ' and T322 use the same seven-column layout.
        setPk("T313_ipnkshurhar", cn, "kaik_nen_date", "jgynusi_mei", "zeiritsu_kubun", "ksnhysyk_kbn", "kmk_cd", "hj_kmk_cd", "idx_cd")
        '----------------------------------------------
        Sql = "DELETE FROM T314_ipnkshurhgkiar;"
        Call execSQL(Sql, cn)
        '--主キー設定
        Call addColumn("T314_ipnkshurhgkiar", "zeiritsu_kubun", "tinyint", cn)
        Call setAlterColumn("T314_ipnkshurhgkiar", "zeiritsu_kubun", "tinyint NOT NULL", cn)
        Call changePk("T314_ipnkshurhgkiar", cn)
        setPk("T314_ipnkshurhgkiar", cn, "kaik_nen_date", "jgynusi_mei", "zeiritsu_kubun", "ksnhysyk_kbn", "idx_cd")
        '----------------------------------------------
        Sql = "DELETE FROM T315_ipnkshurgar;"
        Call execSQL(Sql, cn)
        Call addColumn("T315_ipnkshurgar", "zeiritsu_kubun", "tinyint", cn)
        Call setAlterColumn("T315_ipnkshurgar", "zeiritsu_kubun", "tinyint NOT NULL", cn)
        Call changePk("T315_ipnkshurgar", cn)
        ' T315_ipnkshurgar keys on gysh_kbn and hnsh_kmk_kbn instead of ksnhysyk_kbn. T318, T321
        ' and T324 use the same pair.
        setPk("T315_ipnkshurgar", cn, "kaik_nen_date", "jgynusi_mei", "zeiritsu_kubun", "gysh_kbn", "hnsh_kmk_kbn", "idx_cd")
        '----------------------------------------------
        Sql = "DELETE FROM T316_ipnkshurgkhiar;"
        Call execSQL(Sql, cn)
        '--主キー設定
        Call addColumn("T316_ipnkshurgkhiar", "zeiritsu_kubun", "tinyint", cn)
        Call setAlterColumn("T316_ipnkshurgkhiar", "zeiritsu_kubun", "tinyint NOT NULL", cn)
        Call changePk("T316_ipnkshurgkhiar", cn)
        setPk("T316_ipnkshurgkhiar", cn, "kaik_nen_date", "jgynusi_mei", "zeiritsu_kubun", "ksnhysyk_kbn", "kmk_cd", "hj_kmk_cd", "idx_cd")
        '----------------------------------------------
        Sql = "DELETE FROM T317_ipnkshsshkngkar;"
        Call execSQL(Sql, cn)
        '--主キー設定
        Call addColumn("T317_ipnkshsshkngkar", "zeiritsu_kubun", "tinyint", cn)
        Call setAlterColumn("T317_ipnkshsshkngkar", "zeiritsu_kubun", "tinyint NOT NULL", cn)
        Call changePk("T317_ipnkshsshkngkar", cn)
        ' T311, T314, T317, T320 and T323 share this five-column key of kaik_nen_date,
        ' jgynusi_mei, zeiritsu_kubun, ksnhysyk_kbn and idx_cd.
        setPk("T317_ipnkshsshkngkar", cn, "kaik_nen_date", "jgynusi_mei", "zeiritsu_kubun", "ksnhysyk_kbn", "idx_cd")
        '----------------------------------------------
        Sql = "DELETE FROM T318_ipnkshsirgar;"
        Call execSQL(Sql, cn)
        '--主キー設定
        Call addColumn("T318_ipnkshsirgar", "zeiritsu_kubun", "tinyint", cn)
        Call setAlterColumn("T318_ipnkshsirgar", "zeiritsu_kubun", "tinyint NOT NULL", cn)
        Call changePk("T318_ipnkshsirgar", cn)
        setPk("T318_ipnkshsirgar", cn, "kaik_nen_date", "jgynusi_mei", "zeiritsu_kubun", "gysh_kbn", "hnsh_kmk_kbn", "idx_cd")
        '----------------------------------------------
        Sql = "DELETE FROM T319_ipnkshurgsnyns;"
        Call execSQL(Sql, cn)
        '--主キー設定
        Call addColumn("T319_ipnkshurgsnyns", "zeiritsu_kubun", "tinyint", cn)
        Call setAlterColumn("T319_ipnkshurgsnyns", "zeiritsu_kubun", "tinyint NOT NULL", cn)
        Call changePk("T319_ipnkshurgsnyns", cn)
        setPk("T319_ipnkshurgsnyns", cn, "kaik_nen_date", "jgynusi_mei", "zeiritsu_kubun", "ksnhysyk_kbn", "kmk_cd", "hj_kmk_cd", "idx_cd")
        '----------------------------------------------
        Sql = "DELETE FROM T320_ipnkshurgsnygkins;"
        Call execSQL(Sql, cn)
        '--主キー設定
        Call addColumn("T320_ipnkshurgsnygkins", "zeiritsu_kubun", "tinyint", cn)
        Call setAlterColumn("T320_ipnkshurgsnygkins", "zeiritsu_kubun", "tinyint NOT NULL", cn)
        Call changePk("T320_ipnkshurgsnygkins", cn)
        setPk("T320_ipnkshurgsnygkins", cn, "kaik_nen_date", "jgynusi_mei", "zeiritsu_kubun", "ksnhysyk_kbn", "idx_cd")
        '----------------------------------------------
        Sql = "DELETE FROM T321_ipnkshurggns;"
        Call execSQL(Sql, cn)
        '--主キー設定
        Call addColumn("T321_ipnkshurggns", "zeiritsu_kubun", "tinyint", cn)
        Call setAlterColumn("T321_ipnkshurggns", "zeiritsu_kubun", "tinyint NOT NULL", cn)
        Call changePk("T321_ipnkshurggns", cn)
        setPk("T321_ipnkshurggns", cn, "kaik_nen_date", "jgynusi_mei", "zeiritsu_kubun", "gysh_kbn", "hnsh_kmk_kbn", "idx_cd")
        '----------------------------------------------
        Sql = "DELETE FROM T322_ipnkshurgkhns;"
        Call execSQL(Sql, cn)
        '--主キー設定
        Call addColumn("T322_ipnkshurgkhns", "zeiritsu_kubun", "tinyint", cn)
        ' kazei_shiire_daka is also passed for T322. It comes after the DELETE, so no stored row
        ' needs a value for it, and it stays a nullable money column outside the key.
        Call addColumn("T322_ipnkshurgkhns", "kazei_shiire_daka", "money", cn)
        Call setAlterColumn("T322_ipnkshurgkhns", "zeiritsu_kubun", "tinyint NOT NULL", cn)
        Call changePk("T322_ipnkshurgkhns", cn)
        setPk("T322_ipnkshurgkhns", cn, "kaik_nen_date", "jgynusi_mei", "zeiritsu_kubun", "ksnhysyk_kbn", "kmk_cd", "hj_kmk_cd", "idx_cd")
        '----------------------------------------------
        Sql = "DELETE FROM T323_ipnkshkhgkns;"
        Call execSQL(Sql, cn)
        Call addColumn("T323_ipnkshkhgkns", "zeiritsu_kubun", "tinyint", cn)
        ' T323 gets the same extra kazei_shiire_daka as T322, but its key has the five-column
        ' shape without kmk_cd and hj_kmk_cd.
        Call addColumn("T323_ipnkshkhgkns", "kazei_shiire_daka", "money", cn)
        Call setAlterColumn("T323_ipnkshkhgkns", "zeiritsu_kubun", "tinyint NOT NULL", cn)
        Call changePk("T323_ipnkshkhgkns", cn)
        setPk("T323_ipnkshkhgkns", cn, "kaik_nen_date", "jgynusi_mei", "zeiritsu_kubun", "ksnhysyk_kbn", "idx_cd")
        '----------------------------------------------
        Sql = "DELETE FROM T324_ipnkshsrgns;"
        Call execSQL(Sql, cn)
        '--主キー設定
        Call addColumn("T324_ipnkshsrgns", "zeiritsu_kubun", "tinyint", cn)
        Call setAlterColumn("T324_ipnkshsrgns", "zeiritsu_kubun", "tinyint NOT NULL", cn)
        Call changePk("T324_ipnkshsrgns", cn)
        ' T324 is the last table in the rate-keyed series. After it, the method stops changing
        ' existing tables and starts creating new ones.
        setPk("T324_ipnkshsrgns", cn, "kaik_nen_date", "jgynusi_mei", "zeiritsu_kubun", "gysh_kbn", "hnsh_kmk_kbn", "idx_cd")
        '****** add end 20191018 軽減税率対応
        '---大ハンス機能印刷３_1追加

        '---大ハンス機能印刷３_3追加
#Region "消費税簡易様式_基本情報・付表五の二・中間作成"
        '消費税簡易様式_基本情報+　付表四_中間テーブル
        Sql = " CREATE TABLE T332_shohizei_kani_fuhyo4("
        ' surrogate_key is the only key of this header table. The _zeiritsubetsu table created
        ' next has a column of the same name alongside zeiritsu_kubun, so one header key value can
        ' pair with one detail row per rate division.
        Sql &= "   surrogate_key                  INT                 ,"
        Sql &= "   kazeikikan_start               DATETIME     DEFAULT NULL       ,"
        Sql &= "   kazeikikan_end                 DATETIME     DEFAULT NULL       ,"
        ' NVARCHAR(12) limits shimei_meisho to 12 characters. The longer audit user column allows
        ' 40.
        Sql &= "   shimei_meisho                  NVARCHAR(12) DEFAULT NULL       ,"
        Sql &= "   gokei_sashihiki_zei_gaku       MONEY               ,"
        Sql &= "   chiho_kazeihyojun_gokei_sashihiki_zei_gaku MONEY               ,"
        Sql &= "   gokei_sashihiki_jotowari_gaku  MONEY               ,"
        Sql &= "   saishukoshin_date              DATETIME     DEFAULT NULL       ,"
        Sql &= "   saishukoshin_user              NVARCHAR(40) DEFAULT NULL       ,"
        ' A lone space appends nothing meaningful. The preceding comma already separates the
        ' columns from the PRIMARY KEY clause.
        Sql &= " "
        Sql &= "   PRIMARY KEY( surrogate_key )"
        Sql &= " ) ;"

        ' Like every CREATE TABLE here, this one must not meet an existing table of the same name
        ' to succeed.
        Call execSQL(Sql, cn)

        '消費税簡易様式_基本情報++　付表四_中間テーブル_課税取引先別小計
        Sql = " CREATE TABLE T333_shohizei_kani_fuhyo4_zeiritsubetsu("
        Sql &= "   surrogate_key                  INT                 ,"
        ' zeiritsu_kubun is NOT NULL and keys the row together with surrogate_key. Header key 1
        ' with rate divisions 1 and 2 gives rows (1,1) and (1,2), and a second (1,1) is rejected.
        Sql &= "   zeiritsu_kubun                 TINYINT              NOT NULL,"
        Sql &= "   kazeihyojun_gaku               MONEY               ,"
        Sql &= "   shohi_zei_gaku                 MONEY               ,"
        Sql &= "   kashidaore_kaishu_shohi_zei_gaku MONEY               ,"
        Sql &= "   kojozeigaku_kojo_taisho_shiire_zei_gaku MONEY               ,"
        Sql &= "   kojozeigaku_henkan_taika_zei_gaku MONEY               ,"
        Sql &= "   kojozeigaku_kashidaore_zei_gaku MONEY               ,"
        Sql &= "   kojozeigaku_kojo_zei_gaku_shokei MONEY               ,"
        Sql &= "   kojofusoku_kampu_zei_gaku      MONEY               ,"
        Sql &= "   sashihiki_zei_gaku             MONEY               ,"
        Sql &= "   chiho_kazeihyojun_kojofusoku_kampu_zei_gaku MONEY               ,"
        Sql &= "   chiho_kazeihyojun_sashihiki_zei_gaku MONEY               ,"
        Sql &= "   jotowari_gaku_kampu_gaku       MONEY               ,"
        Sql &= "   jotowari_gaku_nouzei_gaku      MONEY               ,"
        Sql &= "   saishukoshin_date              DATETIME     DEFAULT NULL       ,"
        Sql &= "   saishukoshin_user              NVARCHAR(40) DEFAULT NULL       ,"
        Sql &= " "
        Sql &= "   PRIMARY KEY( surrogate_key, zeiritsu_kubun )"
        Sql &= " ) ;"

        Call execSQL(Sql, cn)

        '消費税簡易様式_付表五の二 中間テーブル
        Sql = " CREATE TABLE T334_shohizei_kani_fuhyo5_2("
        ' This header uses kazeikikan_start_date, kazeikikan_end_date and shimei_meisho_mei. T332
        ' has kazeikikan_start, kazeikikan_end and shimei_meisho, so code shared by the two
        ' headers has to map these names.
        Sql &= "   surrogate_key                  INT                 ,"
        Sql &= "   kazeikikan_start_date          DATETIME     DEFAULT NULL       ,"
        Sql &= "   kazeikikan_end_date            DATETIME     DEFAULT NULL       ,"
        Sql &= "   shimei_meisho_mei              NVARCHAR(12) DEFAULT NULL       ,"
        ' NUMERIC(4,1) stores four digits with one after the point, so the largest value is 999.9.
        ' A ratio such as 75.3 fits, 1000 does not, and 12.34 cannot keep its second decimal.
        Sql &= "   jigyo_kubun_kazeiuriage_1_wariai NUMERIC(4,1)        ,"
        Sql &= "   jigyo_kubun_kazeiuriage_2_wariai NUMERIC(4,1)        ,"
        Sql &= "   jigyo_kubun_kazeiuriage_3_wariai NUMERIC(4,1)        ,"
        Sql &= "   jigyo_kubun_kazeiuriage_4_wariai NUMERIC(4,1)        ,"
        Sql &= "   jigyo_kubun_kazeiuriage_5_wariai NUMERIC(4,1)        ,"
        Sql &= "   saishukoshin_date              DATETIME     DEFAULT NULL       ,"
        Sql &= "   saishukoshin_user              NVARCHAR(40) DEFAULT NULL       ,"
        Sql &= " "
        Sql &= "   PRIMARY KEY( surrogate_key )"
        Sql &= " ) ;"

        Call execSQL(Sql, cn)

        '消費税簡易様式_付表五の二  中間テーブル_税率別
        Sql = " CREATE TABLE T335_shohizei_kani_fuhyo5_2_zeiritsubetsu("
        Sql &= "   surrogate_key                  INT                 ,"
        Sql &= "   zeiritsu_kubun                 TINYINT              NOT NULL,"
        ' The five jigyo_kubun_kazeiuriage and five jigyo_kubun_shohi_zei_gaku amounts each come
        ' with a _gokei column. The matching per-division ratios sit one per column in the T334
        ' header rather than here.
        Sql &= "   kazeihyojun_gaku_shohi_zei_gaku MONEY               ,"
        Sql &= "   kashidaore_kaishu_shohi_zei_gaku MONEY               ,"
        Sql &= "   uriagetaika_henkan_shohi_zei_gaku MONEY               ,"
        Sql &= "   kiso_shohi_zei_gaku            MONEY               ,"
        Sql &= "   sengyo_kojo_taisho_shiire_zei_gaku MONEY               ,"
        Sql &= "   jigyo_kubun_kazeiuriage_gokei  MONEY               ,"
        Sql &= "   jigyo_kubun_kazeiuriage_1      MONEY               ,"
        Sql &= "   jigyo_kubun_kazeiuriage_2      MONEY               ,"
        Sql &= "   jigyo_kubun_kazeiuriage_3      MONEY               ,"
        Sql &= "   jigyo_kubun_kazeiuriage_4      MONEY               ,"
        Sql &= "   jigyo_kubun_kazeiuriage_5      MONEY               ,"
        Sql &= "   jigyo_kubun_shohi_zei_gaku_gokei MONEY               ,"
        Sql &= "   jigyo_kubun_shohi_zei_gaku_1   MONEY               ,"
        Sql &= "   jigyo_kubun_shohi_zei_gaku_2   MONEY               ,"
        Sql &= "   jigyo_kubun_shohi_zei_gaku_3   MONEY               ,"
        Sql &= "   jigyo_kubun_shohi_zei_gaku_4   MONEY               ,"
        Sql &= "   jigyo_kubun_shohi_zei_gaku_5   MONEY               ,"
        Sql &= "   gensokukeisan_kojo_taisho_shiire_zei_gaku MONEY               ,"
        ' The tokureikeisan columns cover the single-division case plus every pair of the five
        ' divisions. Those pairs are 1 with 2 to 5, 2 with 3 to 5, 3 with 4 and 5, and 4 with 5,
        ' which makes ten pairs and eleven columns in all.
        Sql &= "   tokureikeisan_1jigyo_75pc      MONEY               ,"
        Sql &= "   tokureikeisan_1_2_75pc         MONEY               ,"
        Sql &= "   tokureikeisan_1_3_75pc         MONEY               ,"
        Sql &= "   tokureikeisan_1_4_75pc         MONEY               ,"
        Sql &= "   tokureikeisan_1_5_75pc         MONEY               ,"
        Sql &= "   tokureikeisan_2_3_75pc         MONEY               ,"
        Sql &= "   tokureikeisan_2_4_75pc         MONEY               ,"
        Sql &= "   tokureikeisan_2_5_75pc         MONEY               ,"
        Sql &= "   tokureikeisan_3_4_75pc         MONEY               ,"
        Sql &= "   tokureikeisan_3_5_75pc         MONEY               ,"
        Sql &= "   tokureikeisan_4_5_75pc         MONEY               ,"
        Sql &= "   kojo_taisho_shiire_zei_gaku    MONEY               ,"
        Sql &= "   saishukoshin_date              DATETIME     DEFAULT NULL       ,"
        Sql &= "   saishukoshin_user              NVARCHAR(40) DEFAULT NULL       ,"
        Sql &= " "
        Sql &= "   PRIMARY KEY( surrogate_key, zeiritsu_kubun )"
        Sql &= " ) ;"

        Call execSQL(Sql, cn)

#End Region

#Region "消費税一般様式_付表一・２－２ 中間作成"
        '消費税一般様式_付表一 中間テーブル 
        Sql = " CREATE TABLE T336_shohizei_ippan_fuhyo1("
        Sql &= "   surrogate_key                  INT                 ,"
        Sql &= "   kazeikikan_start               DATETIME     DEFAULT NULL       ,"
        Sql &= "   kazeikikan_end                 DATETIME     DEFAULT NULL       ,"
        Sql &= "   shimei_meisho                  NVARCHAR(12) DEFAULT NULL       ,"
        Sql &= "   gokei_sashihiki_zei_gaku       MONEY               ,"
        ' T336 names this column gokei_sashihiki_chiho_kazeihyojun_zei_gaku, whereas T332 uses
        ' chiho_kazeihyojun_gokei_sashihiki_zei_gaku. Code writing both headers must use each
        ' table's own name.
        Sql &= "   gokei_sashihiki_chiho_kazeihyojun_zei_gaku MONEY               ,"
        Sql &= "   gokei_sashihiki_jotowari_gaku  MONEY               ,"
        Sql &= "   saishukoshin_date              DATETIME     DEFAULT NULL       ,"
        Sql &= "   saishukoshin_user              NVARCHAR(40) DEFAULT NULL       ,"
        Sql &= " "
        Sql &= "   PRIMARY KEY( surrogate_key )"
        Sql &= " ) ;"

        Call execSQL(Sql, cn)

        '消費税一般様式_付表一 中間テーブル 課税取引・税率別
        Sql = " CREATE TABLE T337_shohizei_ippan_fuhyo1_zeiritsubetsu("
        Sql &= "   surrogate_key                  INT                 ,"
        Sql &= "   zeiritsu_kubun                 TINYINT              NOT NULL,"
        Sql &= "   kazeihyojun_gaku               MONEY               ,"
        Sql &= "   shohi_zei_gaku                 MONEY               ,"
        ' T337 matches T333 column for column, except that kojokadai_chosei_zei_gaku stands where
        ' T333 has kashidaore_kaishu_shohi_zei_gaku.
        Sql &= "   kojokadai_chosei_zei_gaku      MONEY               ,"
        Sql &= "   kojozeigaku_kojo_taisho_shiire_zei_gaku MONEY               ,"
        Sql &= "   kojozeigaku_henkan_taika_zei_gaku MONEY               ,"
        Sql &= "   kojozeigaku_kashidaore_zei_gaku MONEY               ,"
        Sql &= "   kojozeigaku_kojo_zei_gaku_shokei MONEY               ,"
        Sql &= "   kojofusoku_kampu_zei_gaku      MONEY               ,"
        Sql &= "   sashihiki_zei_gaku             MONEY               ,"
        Sql &= "   chiho_kazeihyojun_kojofusoku_kampu_zei_gaku MONEY               ,"
        Sql &= "   chiho_kazeihyojun_sashihiki_zei_gaku MONEY               ,"
        Sql &= "   jotowari_gaku_kampu_gaku       MONEY               ,"
        Sql &= "   jotowari_gaku_nouzei_gaku      MONEY               ,"
        Sql &= "   saishukoshin_date              DATETIME     DEFAULT NULL       ,"
        Sql &= "   saishukoshin_user              NVARCHAR(40) DEFAULT NULL       ,"
        Sql &= " "
        Sql &= "   PRIMARY KEY( surrogate_key, zeiritsu_kubun )"
        Sql &= " ) ;"

        Call execSQL(Sql, cn)

        '消費税一般様式_付表２－２ 中間テーブル
        Sql = " CREATE TABLE T338_shohizei_ippan_fuhyo2_2("
        Sql &= "   surrogate_key                  INT                 ,"
        Sql &= "   kazeikikan_start               DATETIME     DEFAULT NULL       ,"
        Sql &= "   kazeikikan_end                 DATETIME     DEFAULT NULL       ,"
        Sql &= "   shimei_meisho                  NVARCHAR(12) DEFAULT NULL       ,"
        Sql &= "   kazeishisan_menzeiuriage_gaku  MONEY               ,"
        Sql &= "   kazeishisan_hikazeishisan_yushutsu_gaku MONEY               ,"
        Sql &= "   kazeishisan_jototaika          MONEY               ,"
        Sql &= "   shisan_kazeishisan_jototaika   MONEY               ,"
        Sql &= "   shisan_hikazeiuriage_gaku      MONEY               ,"
        Sql &= "   shisan_jototaika               MONEY               ,"
        ' Like the T334 ratios, kazeiuriage_wariai is NUMERIC(4,1), so it holds at most 999.9 with
        ' one decimal place.
        Sql &= "   kazeiuriage_wariai             NUMERIC(4,1)        ,"
        Sql &= "   saishukoshin_date              DATETIME     DEFAULT NULL       ,"
        Sql &= "   saishukoshin_user              NVARCHAR(40) DEFAULT NULL       ,"
        Sql &= " "
        Sql &= "   PRIMARY KEY( surrogate_key )"
        Sql &= " ) ;"

        Call execSQL(Sql, cn)

        '消費税一般様式_付表２－２ ・税率別中間テーブル
        Sql = " CREATE TABLE T339_shohizei_ippan_fuhyo2_2_zeiritsubetsu("
        Sql &= "   surrogate_key                  INT                 ,"
        Sql &= "   zeiritsu_kubun                 TINYINT              NOT NULL,"
        ' Keyed per rate like the other _zeiritsubetsu tables. Every amount here is nullable
        ' MONEY, so a rate row can exist with only some amounts filled.
        Sql &= "   kazeishisan_kazeiuriage_gaku_zeinuki MONEY               ,"
        Sql &= "   kazeishiire_kazeishiire_gaku   MONEY               ,"
        Sql &= "   kazeishiire_kazeishiire_shohi_zei_gaku MONEY               ,"
        Sql &= "   kazeishiire_kazeikamotsu_shohi_zei_gaku MONEY               ,"
        Sql &= "   kazeishiire_nouzeimenjo_chosei_gaku MONEY               ,"
        Sql &= "   kazeishiire_shiire_zei_gaku_gokei MONEY               ,"
        Sql &= "   zengakukojotaisho_shiire_zei_gaku MONEY               ,"
        Sql &= "   kobetsutaio_kazeiuriagetaio_shohi_zei_gaku MONEY               ,"
        Sql &= "   kobetsutaio_kyotsutaio_shohi_zei_gaku MONEY               ,"
        Sql &= "   kobetsutaio_kojo_shohi_zei_gaku MONEY               ,"
        Sql &= "   ikkatsuhireihaibun_kojo_shohi_zei_gaku MONEY               ,"
        Sql &= "   kojozeigakuchosei_kazeiwariai_hendo MONEY               ,"
        Sql &= "   kojozeigakuchosei_gyomutenyo   MONEY               ,"
        Sql &= "   kojo_taisho_shiire_zei_gaku    MONEY               ,"
        Sql &= "   kojokadai_chosei_zei_gaku      MONEY               ,"
        Sql &= "   kashidaore_kaishu_shohi_zei_gaku MONEY               ,"
        Sql &= "   saishukoshin_date              DATETIME     DEFAULT NULL       ,"
        Sql &= "   saishukoshin_user              NVARCHAR(40) DEFAULT NULL       ,"
        Sql &= " "
        Sql &= "   PRIMARY KEY( surrogate_key, zeiritsu_kubun )"
        Sql &= " ) ;"

        Call execSQL(Sql, cn)
#End Region

#Region "消費税簡易様式_売上げの明細書 中間作成"
        '消費税簡易様式_売上げの明細書_税率別小計テーブル
        Sql = " CREATE TABLE T340_shohizei_kani_uriageseirihyo_kyotsu_zeiritsubetsu("
        Sql &= "   surrogate_key                  INT                 ,"
        Sql &= "   zeiritsu_kubun                 TINYINT              NOT NULL,"
        Sql &= "   ksdr_kaish_gk_kngk             MONEY               ,"
        Sql &= "   ksdr_kaish_shohz_kngk          MONEY               ,"
        Sql &= "   ksdr_gk_kngk                   MONEY               ,"
        Sql &= "   ksdr_shohz_kngk                MONEY               ,"
        ' The audit columns here are sishksn_date and sishksnusr_mei, not saishukoshin_date and
        ' saishukoshin_user. T344, T345 and T346 use the same short names, so code filling audit
        ' fields must follow each table's names.
        Sql &= "   sishksn_date                   DATETIME     DEFAULT NULL       ,"
        Sql &= "   sishksnusr_mei                 NVARCHAR(40) DEFAULT NULL       ,"
        Sql &= " "
        Sql &= "   PRIMARY KEY( surrogate_key, zeiritsu_kubun )"
        Sql &= " ) ;"

        Call execSQL(Sql, cn)

        '消費税簡易様式_売上げの明細書_対応しない
        Sql = " CREATE TABLE T341_shohizei_kani_uriageseirihyo_taioshinai("
        Sql &= "   surrogate_key                  INT                 ,"
        ' T341 holds one menzei_uriagedaka per surrogate_key. T344 keys a same-named column by
        ' surrogate_key and gyo_bango, which allows several numbered rows per key.
        Sql &= "   menzei_uriagedaka              MONEY               ,"
        Sql &= "   saishukoshin_date              DATETIME     DEFAULT NULL       ,"
        Sql &= "   saishukoshin_user              NVARCHAR(40) DEFAULT NULL       ,"
        Sql &= " "
        Sql &= "   PRIMARY KEY( surrogate_key )"
        Sql &= " ) ;"

        Call execSQL(Sql, cn)

        '消費税簡易様式_売上げの明細書_対応しない_事業高別テーブル
        Sql = " CREATE TABLE T342_shohizei_kani_uriageseirihyo_taioshinai_jigyobetsu("
        Sql &= "   surrogate_key                  INT                 ,"
        ' jigyo_kubun and gyo_bango are TINYINT, each within 0 to 255. Both join surrogate_key in
        ' the key, so the same line number can repeat under different divisions.
        Sql &= "   jigyo_kubun                    TINYINT             ,"
        Sql &= "   gyo_bango                      TINYINT             ,"
        ' jigyo_mei allows at most 10 characters.
        Sql &= "   jigyo_mei                      NVARCHAR(10) DEFAULT NULL       ,"
        Sql &= "   kessan                         MONEY               ,"
        Sql &= "   kazei_igai                     MONEY               ,"
        Sql &= "   kazei_uriagedaka               MONEY               ,"
        ' This table holds its 5pc and 8pc shares as fixed columns in one row, unlike the tables
        ' that split rates into separate rows by zeiritsu_kubun.
        Sql &= "   uchi_5pc_bun                   MONEY               ,"
        Sql &= "   uchi_8pc_bun                   MONEY               ,"
        Sql &= "   saishukoshin_date              DATETIME     DEFAULT NULL       ,"
        Sql &= "   saishukoshin_user              NVARCHAR(40) DEFAULT NULL       ,"
        Sql &= " "
        Sql &= "   PRIMARY KEY( surrogate_key, jigyo_kubun, gyo_bango )"
        Sql &= " ) ;"

        Call execSQL(Sql, cn)


        '消費税簡易様式_売上げの明細書_対応する
        Sql = " CREATE TABLE T344_shohizei_kani_uriageseirihyo_taiosuru("
        Sql &= "   surrogate_key                  INT                  NOT NULL,"
        ' gyo_bango is part of the key, so each line number appears once per surrogate_key.
        Sql &= "   gyo_bango                      TINYINT             ,"
        Sql &= "   menzei_uriagedaka              MONEY               ,"
        Sql &= "   sishksn_date                   DATETIME     DEFAULT NULL       ,"
        Sql &= "   sishksnusr_mei                 NVARCHAR(40) DEFAULT NULL       ,"
        Sql &= " "
        Sql &= "   PRIMARY KEY( surrogate_key, gyo_bango )"
        Sql &= " ) ;"

        Call execSQL(Sql, cn)

        '消費税簡易様式_売上げの明細書_対応する　事業区分・税率区分別テーブル
        Sql = " CREATE TABLE T345_shohizei_kani_uriageseirihyo_taiosuru_jigyokubun("
        Sql &= "   surrogate_key                  INT                  NOT NULL,"
        Sql &= "   jigyo_kubun                    TINYINT              NOT NULL,"
        Sql &= "   zeiritsu_kubun                 TINYINT              NOT NULL,"
        Sql &= "   gyo_bango                      TINYINT             ,"
        Sql &= "   kazei_uriage_kingaku           MONEY               ,"
        Sql &= "   sonota_kazei_uriagedaka        MONEY               ,"
        Sql &= "   chosei_kasan                   MONEY               ,"
        Sql &= "   chosei_gensan                  MONEY               ,"
        ' kazei_uriagedaka sits beside kazei_uriage_kingaku, sonota_kazei_uriagedaka, chosei_kasan
        ' and chosei_gensan as a plain stored column. The table computes none of these, so any
        ' total has to be written by the code that fills the row.
        Sql &= "   kazei_uriagedaka               MONEY               ,"
        Sql &= "   sishksn_date                   DATETIME     DEFAULT NULL       ,"
        Sql &= "   sishksnusr_mei                 NVARCHAR(40) DEFAULT NULL       ,"
        Sql &= " "
        Sql &= "   PRIMARY KEY( surrogate_key, jigyo_kubun, zeiritsu_kubun, gyo_bango )"
        Sql &= " ) ;"

        Call execSQL(Sql, cn)

        '消費税簡易様式_売上げの明細書_対応する_その他
        Sql = " CREATE TABLE T346_shohizei_kani_uriageseirihyo_taiosuru_sonota("
        Sql &= "   surrogate_key                  INT                  NOT NULL,"
        Sql &= "   zeiritsu_kubun                 TINYINT              NOT NULL,"
        Sql &= "   gyo_bango                      TINYINT              NOT NULL,"
        ' One unnumbered sonota_torihiki column, numbered columns 1 to 5 and a kazeiigai column
        ' make up each row. There is one row per surrogate_key, zeiritsu_kubun and gyo_bango.
        Sql &= "   sonota_torihiki                MONEY               ,"
        Sql &= "   sonota_torihiki1               MONEY               ,"
        Sql &= "   sonota_torihiki2               MONEY               ,"
        Sql &= "   sonota_torihiki3               MONEY               ,"
        Sql &= "   sonota_torihiki4               MONEY               ,"
        Sql &= "   sonota_torihiki5               MONEY               ,"
        Sql &= "   sonota_torihiki_kazeiigai      MONEY               ,"
        Sql &= "   sishksn_date                   DATETIME     DEFAULT NULL       ,"
        Sql &= "   sishksnusr_mei                 NVARCHAR(40) DEFAULT NULL       ,"
        Sql &= " "
        Sql &= "   PRIMARY KEY( surrogate_key, zeiritsu_kubun, gyo_bango )"
        Sql &= " ) ;"

        Call execSQL(Sql, cn)
#End Region
        '---大ハンス機能印刷３_3追加

        DBConnection.CloseDB()

        ' ExecDDL2015toNewest is called after CloseDB and receives no connection argument. There
        ' is no Try block here, so an exception escaping any earlier step leaves this method
        ' before this call and the later DDL does not run.
        ExecDDL2015toNewest()

    End Sub


#End Region

End Class

End Namespace
