' Brings the SQL Server Compact database schema up to the newest layout by applying each year's
' DDL in turn: first 2015, then 2016, 2017 and 2018. Each stage opens a connection through
' DBConnection.GetConnection and issues its ALTER TABLE and CREATE TABLE steps through execSQL,
' addColumn, dropColumn and setAlterColumn. It then closes the database and calls the next stage.
' Entering at an earlier year therefore runs every later year too, while entering at a later stage
' skips the earlier years. Only the 2016 stage takes a parameter: a mid-period release timestamp
' that narrows which of its changes run.
Imports Cylelix.BRA.NXLogger
Imports Cylelix.BRA.Common
Imports Cylelix.BRA.Common.Common
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Nichijou.Common
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Nichijou.Common.Common
Imports Cylelix.BRA.KSCommon

Namespace Flayer
Partial Public Class ConvSdfMainF

#Region "DDL適用"
    ''' <summary>
    ''' Entry point for a database at the 2015 layout. After its own changes it calls the 2016 stage
    ''' with no timestamp, so every 2016 block runs.
    ''' </summary>
    Private Sub ExecDDL2015toNewest()
        Dim cn As SqlCeConnection = Cylelix.BRA.Common.Common.DBConnection.GetConnection
        Dim sql As String

        ' Both columns are added as NOT NULL with DEFAULT 0, so existing rows are filled with 0
        ' instead of breaking the NOT NULL constraint.
        sql = " ALTER TABLE T100_asnkst ADD"
        sql += "  sochihosagaku_kojogai_uriage MONEY NOT NULL DEFAULT 0"
        sql += ", sochihosagaku_kojogai_keihi MONEY NOT NULL DEFAULT 0"
        execSQL(sql, cn)
        ' The defaults are dropped only after the ADD has filled the existing rows, so later
        ' inserts must supply these values themselves.
        setAlterColumn("T100_asnkst", "sochihosagaku_kojogai_uriage", "DROP DEFAULT", cn)
        setAlterColumn("T100_asnkst", "sochihosagaku_kojogai_keihi", "DROP DEFAULT", cn)

        addColumn("T114_gnkssn", "Kaitei_shutoku_nyuryoku_flag", "BIT", cn)

        addColumn("T200_snkb1", "shinkoku_kokushutsu_flg", "BIT", cn)

        ' The same setAlterColumn helper retypes columns when given a type such as NVARCHAR(3)
        ' instead of DROP DEFAULT.
        setAlterColumn("T208_snkb3", "tkrtky_jbn_jo1_1_mei", "NVARCHAR(3)", cn)
        setAlterColumn("T208_snkb3", "tkrtky_jbn_jo1_2_mei", "NVARCHAR(3)", cn)
        setAlterColumn("T208_snkb3", "tkrtky_jbn_jo1_3_mei", "NVARCHAR(3)", cn)

        dropColumn("T305_ipnsnk", "kri_tnto_mei", cn)

        ' Closes this stage's connection before the next stage opens its own through
        ' GetConnection, so cn is never shared across stages.
        Cylelix.BRA.Common.Common.DBConnection.CloseDB()

        ExecDDL2016toNewest()
    End Sub

    ''' <summary>
    ''' When arg期中リリースバージョン日時 is Nothing, as on the call from ExecDDL2015toNewest, every block runs.
    ''' When a timestamp is given, the consumption-tax blocks are skipped and only the guarded block
    ''' may run. For example, a timestamp earlier than 期中リリースバージョン_20161109 applies the T201 to T300
    ''' changes, while an equal or later one applies nothing before moving on to 2017.
    ''' </summary>
    Private Sub ExecDDL2016toNewest(Optional ByVal arg期中リリースバージョン日時 As Nullable(Of DateTime) = Nothing)
        Dim cn As SqlCeConnection = Cylelix.BRA.Common.Common.DBConnection.GetConnection

        '↓消費税のDDL

        '建設業以外の6種類売上対応
        'T301_knijgysbt
        If arg期中リリースバージョン日時 Is Nothing Then
            ' Existing rows receive 5 through the NOT NULL default, which the next call removes so
            ' that new rows must set kz6_jgy_kbn explicitly.
            addColumn("T301_knijgysbt", "kz6_jgy_kbn", "tinyint NOT NULL DEFAULT '5'", cn)
            setAlterColumn("T301_knijgysbt", "kz6_jgy_kbn", "DROP DEFAULT", cn)
        End If

        '還付税額
        'T302_knisnk
        If arg期中リリースバージョン日時 Is Nothing Then
            ' These drops of the old T302_knisnk columns and the additions of the d6 columns and
            ' the sixth-category columns below run only on the full path, never on a timestamped
            ' call.
            dropColumn("T302_knisnk", "kri_tnto_mei", cn)
            dropColumn("T302_knisnk", "kzurag_gk_kngk", cn)
            dropColumn("T302_knisnk", "uchwk_kzhyj_nnizrt_mei", cn)
            dropColumn("T302_knisnk", "uchwk_kzhyj_nni_kngk", cn)
            dropColumn("T302_knisnk", "uchwk_shohz_nnizrt_mei", cn)
            dropColumn("T302_knisnk", "uchwk_shohz_nni_kngk", cn)
            addColumn("T302_knisnk", "d6kzurag_kngk", "money", cn)
            addColumn("T302_knisnk", "d6urag_wrai_su", "numeric(4,1)", cn)

            '建設業以外の6種類売上対応
            'T334_shohizei_kani_fuhyo5_2
            addColumn("T334_shohizei_kani_fuhyo5_2", "jigyo_kubun_kazeiuriage_6_wariai", "numeric(4,1)", cn)

            '建設業以外の6種類売上対応
            'T335_shohizei_kani_fuhyo5_2_zeiritsubetsu
            addColumn("T335_shohizei_kani_fuhyo5_2_zeiritsubetsu", "jigyo_kubun_kazeiuriage_6", "money", cn)
            addColumn("T335_shohizei_kani_fuhyo5_2_zeiritsubetsu", "jigyo_kubun_shohi_zei_gaku_6", "money", cn)
            addColumn("T335_shohizei_kani_fuhyo5_2_zeiritsubetsu", "tokureikeisan_1_6_75pc", "money", cn)
            addColumn("T335_shohizei_kani_fuhyo5_2_zeiritsubetsu", "tokureikeisan_2_6_75pc", "money", cn)
            addColumn("T335_shohizei_kani_fuhyo5_2_zeiritsubetsu", "tokureikeisan_3_6_75pc", "money", cn)
            addColumn("T335_shohizei_kani_fuhyo5_2_zeiritsubetsu", "tokureikeisan_4_6_75pc", "money", cn)
            addColumn("T335_shohizei_kani_fuhyo5_2_zeiritsubetsu", "tokureikeisan_5_6_75pc", "money", cn)

            '建設業以外の6種類売上対応
            'T346_shohizei_kani_uriageseirihyo_taiosuru_sonota
            addColumn("T346_shohizei_kani_uriageseirihyo_taiosuru_sonota", "sonota_torihiki6", "money", cn)
        End If

        '法人税のDDL
        '留学生

        '修正順番の変更のための期中リリースDDL
      If arg期中リリースバージョン日時 Is Nothing OrElse
         arg期中リリースバージョン日時 < 期中リリースバージョン_20161109 Then

      ' This block runs on the full path and for timestamps before 期中リリースバージョン_20161109. OrElse
      ' keeps the comparison from being evaluated when no timestamp was passed.
      addColumn("T201_snkb2", "higush_kokugai_kyoju_flg", "BIT", cn)
      addColumn("T204_sytkj2", "higush_kokugai_kyoju_flg", "BIT", cn)
      addColumn("T213_sytkj2fysms", "kokugai_kyoju_flg", "BIT", cn)
      '景気回復促進税制関連
      setAlterColumn("T215_snkb3kbksms22", "kbsk_jot_su", "money", cn)
      '予定納税関連
      addColumn("T207_snkknr", "yotei_nozei_flg", "BIT", cn)
      '中間申告関連
      addColumn("T300_ipnkniknr", "chukan_shinkoku_flg", "BIT", cn)

        End If

        Cylelix.BRA.Common.Common.DBConnection.CloseDB()

        ' Continues to 2017 whether or not any 2016 block ran.
        ExecDDL2017toNewest()
    End Sub

    ''' <summary>
    ''' Has no conditions: every call adds the same five columns before handing off to 2018.
    ''' </summary>
    Private Sub ExecDDL2017toNewest()
        Dim cn As SqlCeConnection = Cylelix.BRA.Common.Common.DBConnection.GetConnection

        ' ********************************************************
        ' 法人税　DDL
        ' ********************************************************
        addColumn("T200_snkb1", "iryh_koj_kngk_kbn", "tinyint", cn)

        '集計表2　再計算対応
        addColumn("T203_sytkj1", "sm_iryh_shri_kngk", "money", cn)
        addColumn("T203_sytkj1", "sm_iryh_koj_kngk", "money", cn)
        addColumn("T203_sytkj1", "sm_iryh_koj_A_B_kngk", "money", cn)
        addColumn("T203_sytkj1", "sm_iryh_koj_koj_kngk", "money", cn)

        Cylelix.BRA.Common.Common.DBConnection.CloseDB()

        ' Hands off to 2018, the last stage in the chain.
        ExecDDL2018toNewest()
    End Sub

    ''' <summary>
    ''' Final stage: creates three tables and adds columns to four existing ones, then closes the
    ''' database without calling anything further.
    ''' </summary>
    Private Sub ExecDDL2018toNewest()
        Dim cn As SqlCeConnection = Cylelix.BRA.Common.Common.DBConnection.GetConnection
        Dim sql As String
        ' ********************************************************
        ' 消費税　DDL
        ' ********************************************************
        sql = " CREATE TABLE T021_keigen_seigyo("
        sql += "  taxrate_switch_flg BIT          NOT NULL,"
        sql += "  saishukoshin_date  DATETIME             ,"
        sql += "  saishukoshin_user  NVARCHAR(40)         ,"
        sql += ""
        sql += "  PRIMARY KEY( taxrate_switch_flg )"
        sql += ") ;"
        execSQL(sql, cn)

        ' ********************************************************
        ' 法人税　DDL
        ' ********************************************************
        sql = " CREATE TABLE T022_etax_basic_info("
        ' user_no alone is the primary key, so each user has at most one row here.
        sql += "  user_no           NVARCHAR(6)  NOT NULL,"
        sql += "  shinkoku_kai_cd   NVARCHAR(10)         ,"
        sql += "  etax_nozeisha_id  NVARCHAR(16)         ,"
        sql += "  saishukoshin_date DATETIME             ,"
        sql += "  saishukoshin_user NVARCHAR(40)         ,"
        sql += ""
        sql += "  PRIMARY KEY( user_no )"
        sql += ") ;"
        execSQL(sql, cn)

        ' Rows are identified by kaik_nend, jgynusi_mei and idx_cd together, so the same idx_cd
        ' may repeat under a different kaik_nend or jgynusi_mei.
        sql = " CREATE TABLE T222_sytkj1seimeihokenmeisai("
        sql += "  kaik_nend              INT          NOT NULL,"
        sql += "  jgynusi_mei            NVARCHAR(24) NOT NULL,"
        sql += "  idx_cd                 INT          NOT NULL,"
        sql += "  hoken_kubun            TINYINT              ,"
        sql += "  seimei_hoken_kaishamei NVARCHAR(30)         ,"
        sql += "  seimei_hoken_kingaku   MONEY                ,"
        sql += "  sishksn_date           DATETIME             ,"
        sql += "  sishksnusr_mei         NVARCHAR(40)         ,"
        sql += ""
        sql += "  PRIMARY KEY( kaik_nend, jgynusi_mei, idx_cd )"
        sql += ") ;"
        execSQL(sql, cn)

        '★償却資産の情報　対象資産毎の税区分控除対象外　情報制御
        addColumn("T002_knjkmk", "modifiable_zei_kbn_flg", "BIT", cn)

        '18追加　第二表特別税額対応
        'T201_snkb2
        addColumn("T201_snkb2", "douitsu_koujo_haigusha_name", "NVARCHAR(12)", cn)
        addColumn("T201_snkb2", "douitsu_koujo_haigusha_birth_date", "DATETIME", cn)
        addColumn("T201_snkb2", "douitsu_koujo_haigusha_bekkyo_address", "NVARCHAR(30)", cn)

        'T204_sytkj2
        addColumn("T204_sytkj2", "haigusha_bekkyo_address", "NVARCHAR(30)", cn)

        '18追加　第一表に自社保険会社名追加
        'T216_sytkj1jsnhknms
        addColumn("T216_sytkj1jsnhknms", "jishin_hoken_kaishamei", "NVARCHAR(30)", cn)

        ' Closes the connection opened at the top of this stage; the chain ends here.
        Cylelix.BRA.Common.Common.DBConnection.CloseDB()

    End Sub
#End Region
End Class
End Namespace
