' Converts an existing SDF database to the 2014 layout within ConvSdfMainF. VersionUpCheck first
' returns the record whose Seir_no picks the conversion XML. When Taihiテーブルレイアウト変更前SdfFile returns
' True, the XML's ALTER statements run on their own connection and ExecDDL2014toNewest follows. A
' second connection then opens one SqlCeTransaction, which the writing DLayers receive as tr.
' Under it the routine updates T000_khnjh, rewrites T020_sdfver and carries values from older
' tables into T200, T201, T206, T207, T219, T302 and T305 rows. Failures other than
' BRAApplicationException are logged, rolled back and rethrown as BRASystemException, and the
' Finally block writes the end log.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Nichijou.Common
Imports System.Data.SqlServerCe

Namespace Flayer
Partial Public Class ConvSdfMainF


    ''' <summary>
    ''' Takes no arguments and returns nothing, so callers see the result only as a changed database
    ''' or a thrown exception. The data transaction begins only after the DDL connection has been
    ''' closed, so the schema statements are not among the writes the Catch block rolls back.
    ''' </summary>
    Sub ConvKaikSdf2013to2014()

        ' Reflection yields "ConvKaikSdf2013to2014", the name passed to each log call and to
        ' VersionUpCheck.
        Dim processName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' Declared before the Try so the Catch block can reach it. It stays Nothing until
        ' BeginTransaction, which is why the rollback below first checks it for Nothing.
        Dim tr As SqlCeTransaction = Nothing

        Try
            'ログ出力[開始]
            _logger.WriteInfoLog(processName, "MXM001W", Nothing, Nothing)

            '*************************************************************
            'マスタDB　更新準備
            '*************************************************************

            '*************************************************************
            '職名情報テーブルDB　更新準備
            '*************************************************************
            '項目なし

            '*************************************************************
            '本社依頼分事業所テーブル　更新バージョアップ
            '*************************************************************
            Dim index As Integer = 0
            ' Assigned only inside the pre-change SDF branch and read only there; when that branch
            ' is skipped it stays Nothing.
            Dim brconvXml As Common.BRAConvXml = Nothing
            Dim xmlDDL As Common.ConvDdl_st = Nothing

            Dim tableDdl As TableDdlDLayer = Nothing
            '帳票用テーブル定義テーブルDB　更新準備
            Dim rep As T000khnjhDLayer = Nothing
            Dim repin As T000khnjhDLayer_UpdateT000khnjhIn = Nothing

            'システムDB(SDFバージョン)テーブル定義テーブルDB　更新準備
            Dim sdf_verdlayer As T020sdfverDlayer = Nothing
            Dim sdfverin As T020sdfverDLayer_InsertT020sdfverIn = Nothing

            '*************************************************************
            '開始年次所得（扶養）テーブル　更新準備
            '*************************************************************

            Dim t200snkb1 As T200_snkb1 = Nothing

            Dim t200snkb1dlayer As T200snkb1DLayer = Nothing
            Dim t200snkb1listout As T200snkb1DLayer_SelectT200snkb101ListOut = Nothing
            Dim t200snkb1in As T200snkb1DLayer_InsertT200snkb1In = Nothing

            '*************************************************************
            '源泉公的年金の定額控除額１－５　更新準備
            '*************************************************************
            Dim t201snkb2 As T201_snkb2 = Nothing

            Dim t201snkb2dlayer As T201snkb2DLayer = Nothing
            Dim t201snkb2listout As T201snkb2DLayer_SelectT201snkb201ListOut = Nothing
            Dim t201snkb2in As T201snkb2DLayer_InsertT201snkb2In = Nothing

            '*************************************************************
            '修正後（年調）源泉徴収額の税额控除額１－５　更新準備
            '*************************************************************
            Dim t203sytkj1 As T203_sytkj1 = Nothing
            Dim t203sytkj1dlayer As New T203sytkj1DLayer("", tr)
            Dim t203sytkj1listout As T203sytkj1DLayer_SelectT203sytkj101ListOut = Nothing

            '*************************************************************
            '源泉管掌の定額経過的（２などの数字が付く全て）の計算方式の情報　更新準備
            '*************************************************************

            Dim t206snkb42 As T206_snkb42 = Nothing

            Dim t206snkb42dlayer As T206snkb42DLayer = Nothing
            Dim t206snkb42listout As T206snkb42DLayer_SelectT206snkb4201ListOut = Nothing
            Dim t206snkb42in As T206snkb42DLayer_InsertT206snkb42In = Nothing

            '*************************************************************
            '開始情報（退避）の計算方式　更新準備
            '*************************************************************

            Dim t207snkknr As T207_snkknr = Nothing

            Dim t207snkknrin As T207snkknrDlayer_UpdateT207snkknrIn = Nothing
            Dim t207snkknrdlayer As T207snkknrDLayer = Nothing
            Dim t207snkknrlistout As T207snkknrDLayer_SelectT207snkknr01ListOut = Nothing

            '*************************************************************
            '串の計算方式（連結）　更新準備
            '*************************************************************

            Dim t219ksnsyn As T219_ksn_syn = Nothing
            Dim t219ksnsyndlayer As T219ksnsynDlayer = Nothing
            Dim t219ksnsynlistout As T219ksnsynDlayer_SelectT219ksnsynIn01ListOut = Nothing
            Dim t219ksnsynin As T219ksnsynDlayer_InsertT219ksnsynIn = Nothing

            '*************************************************************
            '全件平均開始給与年額の計算方式　更新準備
            '*************************************************************
            '戻り行用Bean宣言
            Dim t000_asnkst As T100_asnkst = Nothing
            'ディレイヤークラス宣言
            Dim t000asnkstdlayer As New T100asnkstDLayer("", tr)
            'リスト第１設定
            Dim t000asnkstlistout1 As T100asnkstDLayer_SelectT100asnkst01ListOut = Nothing

            '*************************************************************
            '開始退避の所得の計算方式　更新準備
            '*************************************************************
            '戻り行用Bean宣言
            Dim t221_snk_krks As T221_snk_krks = Nothing
            'ディレイヤークラス宣言
            Dim snkkrksdlayer As New T221snkkrksDlayer("", tr)
            'リスト第１設定
            Dim snkkrkslistout As T221snkkrksDLayer_SelectT221snkkrks01ListOut = Nothing


            '*************************************************************
            '個別情報（控除） 計算方式　更新準備
            '*************************************************************
            Dim t302_knisnk As T302_knisnk = Nothing
            Dim t302knisnkdlayer As T302knisnkDLayer = Nothing
            Dim t302knisnkin As T302knisnkDLayer_InsertT302knisnkIn = Nothing
            Dim t302knisnkout As T302knisnkDLayer_SelectT302knisnk01ListOut = Nothing

            '*************************************************************
            '個人情報（源泉）　更新準備
            '*************************************************************
            Dim t305ipnsnk As T305_ipnsnk = Nothing
            Dim t305ipnsnkdlayer As T305ipnsnkDlayer = Nothing
            Dim t305ipnsnkin As T305ipnsnkDlayer_InsertT305ipnsnkIn = Nothing
            Dim t305ipnsnkout As T305ipnsnkDlayer_SelectT305ipnsnk01ListOut = Nothing

            '帳票用社宅情報　更新準備
            '項目なし

            '帳票用社宅入居者情報　更新準備
            '項目なし

            '帳票用社宅入居者更新年月情報　更新準備
            '項目なし

            '不明項目　更新準備
            '項目なし

            'テーブルDB　更新準備終了

            'バージョンのチェック
            'SDFバージョンアップ開始年月日を条件に、更新対象フラグを返却
            Dim coShSdfver As T000_khnjh = VersionUpCheck(processName, SDF_VER_INFO.Sdf_ver_navi_no_2013)

            Dim seiritsu_no As String = Left(coShSdfver.Seir_no, 2)

            'テーブルの変更前のSDFファイルが指定されていれば
            If Taihiテーブルレイアウト変更前SdfFile("VersionUpTmp2014") Then

                '*************************************************************
                'マスタDB　更新処理
                '*************************************************************

                'コンバート情報の取得
                brconvXml = New BRAConvXml
                ' The returned ConvDdl_st supplies ConvAlterDdl, the statement list run by the
                ' loop below.
                xmlDDL = brconvXml.GetConvXml(CInt(seiritsu_no))


                'DB接続する
                DBConnection.GetConnection()

                '*************************************************************
                '本社依頼分事業所テーブル　更新処理
                '*************************************************************
                tableDdl = New TableDdlDLayer("", tr)
                ' Statements run in list order, each passed through CStr. An empty list runs
                ' nothing, and the first failing statement ends the loop and goes to the general
                ' Catch with the connection still open until Finally.
                For index = 0 To xmlDDL.ConvAlterDdl.Count - 1
                    'テーブルのコンバート用SQLを実行
                    tableDdl.ExecuteDdl(CStr(xmlDDL.ConvAlterDdl(index)))
                Next index
                'DB切断する
                DBConnection.CloseDB()

                '事業所テーブルのバージョンアップ対象のテーブルを作成する
                ExecDDL2014toNewest()

            End If

            'DB接続する
            DBConnection.GetConnection()
            'トランザクションの開始
            tr = DBConnection.BeginTransaction
            '*************************************************************
            '帳票用テーブル定義テーブルDB　更新処理
            '*************************************************************
            repin = New T000khnjhDLayer_UpdateT000khnjhIn
            ' From here the DLayers that write are given the live transaction. Any exception
            ' before Commit leads the general Catch to roll tr back.
            rep = New T000khnjhDLayer("", tr)
            ' EditT000コンバート後更新データ builds the post-conversion T000_khnjh row from rep. It replaces
            ' the record VersionUpCheck returned, which was needed only for Seir_no, and is
            ' written back with UpdateT000khnjh.
            coShSdfver = EditT000コンバート後更新データ(rep)

            repin.T000_khnjh = coShSdfver
            rep.UpdateT000khnjh(repin)

            'システムDB(SDFバージョン)テーブル定義テーブルDB　更新処理
            sdf_verdlayer = New T020sdfverDlayer("", tr)
            sdfverin = New T020sdfverDLayer_InsertT020sdfverIn
            Dim t020sdfver As New T020_sdfver
            ' DeleteT020sdfver is called before inserting the row built here, which carries fixed
            ' values: Sdf_ver "2019", the 2014/01/01 timestamp and user name "SYSTEM".
            sdf_verdlayer.DeleteT020sdfver()
            t020sdfver.Sdf_ver = "2019"
            t020sdfver.Sishksn_date = CDate("2014/01/01 00:00:00")
            t020sdfver.Sishksnusr_mei = "SYSTEM"
            sdfverin.T020_sdfver = t020sdfver
            sdf_verdlayer.InsertT020sdfver(sdfverin)
            '*************************************************************
            '開始年次所得（扶養）テーブル　更新処理
            '*************************************************************
            t200snkb1 = New T200_snkb1
            t200snkb1dlayer = New T200snkb1DLayer("", tr)
            t200snkb1listout = New T200snkb1DLayer_SelectT200snkb101ListOut
            ' Later blocks follow the same shape: the select result replaces the freshly created
            ' ListOut, and only that result's list is read.
            t200snkb1listout = t200snkb1dlayer.SelectT200snkb101List()
            t200snkb1in = New T200snkb1DLayer_InsertT200snkb1In
            ' The T200, T201, T206, T219, T302 and T305 blocks share one pattern. When the select
            ' returns rows, the first row is taken, the table's delete is called, and that row is
            ' edited and inserted again. Other returned rows are not re-inserted, and an empty
            ' result means no delete or insert is called.
            If t200snkb1listout.T200_snkb1list.Count > 0 Then
                t200snkb1 = t200snkb1listout.T200_snkb1list.Item(0)
                ' The delete comes after Item(0) has been copied into t200snkb1, so the row being
                ' rebuilt is already held in memory.
                t200snkb1dlayer.DeleteT200snkb101()
                '扶養親族等の数の加算額の算出区分
                If IsNothing(t200snkb1.Higush_tkbts_koj_kngk) = False AndAlso
                   t200snkb1.Higush_tkbts_koj_kngk > 0 Then
                    ' Example: a Higush_tkbts_koj_kngk of 380000 sets the kbn to 1, while 0, a
                    ' negative value or Nothing sets it to Nothing. AndAlso keeps the comparison
                    ' from running on a missing value.
                    t200snkb1.Higush_tkbts_koj_kbn = 1
                Else
                    t200snkb1.Higush_tkbts_koj_kbn = Nothing
                End If
                '扶養親族等の数の加算額フラグが立っている場合、控除額の加算後金額に扶養親族等の数.人数、特別障害者.人数の金額を一旦すべて加算する。
                If IsNothing(t200snkb1.Higush_koj_kngk) = False OrElse
                   IsNothing(t200snkb1.Higush_tkbts_koj_kngk) = False Then
                    ' The combined amount is built through AddDec whenever at least one of
                    ' Higush_koj_kngk and Higush_tkbts_koj_kngk has a value. Only when both are
                    ' Nothing does the total become Nothing.
                    t200snkb1.Higush_higushtkbts_koj_kngk = AddDec(t200snkb1.Higush_koj_kngk, t200snkb1.Higush_tkbts_koj_kngk)
                Else
                    t200snkb1.Higush_higushtkbts_koj_kngk = Nothing
                End If
                ' These columns are cleared only after the kbn and the combined total have been
                ' computed from them. Moving these lines up would make both results Nothing.
                t200snkb1.Higush_koj_kngk = Nothing
                t200snkb1.Higush_tkbts_koj_kngk = Nothing
                t200snkb1.Dens_shmei_tkri_koj_kngk = Nothing

                '源泉所得税額の調整　参考額が一旦、調節額1に移動する
                If t200snkb1.Saigi_gnmn_flg = False AndAlso
                   t200snkb1.Gikk_zegk_koj_flg = True Then
                    ' One test drives both blocks. With Saigi_gnmn_flg False and Gikk_zegk_koj_flg
                    ' True, the value of Saigi_gikk_koj_flg goes to Gikk_zegk_koj_kngk and
                    ' Saigi_gnmn_kngk is cleared. In every other case it goes to Saigi_gnmn_kngk
                    ' and Gikk_zegk_koj_kngk is cleared.
                    t200snkb1.Saigi_gnmn_kngk = Nothing
                Else
                    t200snkb1.Saigi_gnmn_kngk = t200snkb1.Saigi_gikk_koj_flg
                End If
                If t200snkb1.Saigi_gnmn_flg = False AndAlso
                   t200snkb1.Gikk_zegk_koj_flg = True Then
                    t200snkb1.Gikk_zegk_koj_kngk = t200snkb1.Saigi_gikk_koj_flg
                Else
                    t200snkb1.Gikk_zegk_koj_kngk = Nothing
                End If
                ' The two flags and Saigi_gikk_koj_flg are reset only after both blocks above have
                ' read them. Resetting them earlier would send every row down the Else branches.
                t200snkb1.Saigi_gnmn_flg = False
                t200snkb1.Gikk_zegk_koj_flg = False
                t200snkb1.Saigi_gikk_koj_flg = Nothing

                t200snkb1in.T200_snkb1 = t200snkb1
                t200snkb1dlayer.InsertT200snkb1(t200snkb1in)
            End If

            '*************************************************************
            '源泉公的年金の定額控除額１－５　更新処理
            '*************************************************************
            t201snkb2 = New T201_snkb2
            t201snkb2dlayer = New T201snkb2DLayer("", tr)
            t201snkb2listout = New T201snkb2DLayer_SelectT201snkb201ListOut
            t201snkb2listout = t201snkb2dlayer.SelectT201snkb201List()
            t201snkb2in = New T201snkb2DLayer_InsertT201snkb2In
            If t201snkb2listout.T201_snkb2list.Count > 0 Then
                t201snkb2 = t201snkb2listout.T201_snkb2list.Item(0)
                t201snkb2dlayer.DeleteT201snkb201()
                '修正後（年調）源泉徴収額の町村民税、税額控除額の１－５
                t203sytkj1 = New T203_sytkj1
                t203sytkj1listout = New T203sytkj1DLayer_SelectT203sytkj101ListOut
                t203sytkj1listout = t203sytkj1dlayer.SelectT203sytkj101List()
                ' T203 is read only when T201 has a row. The first T203 row fills the second and
                ' third Shkihkn and Kysi name and amount fields.
                If t203sytkj1listout.T203_sytkj1list.Count > 0 Then
                    t203sytkj1 = t203sytkj1listout.T203_sytkj1list.Item(0)
                    t201snkb2.Shkihkn2_shri_mei = t203sytkj1.Shkihkn_shuri2_kbn
                    t201snkb2.Shkihkn2_shhri_kngk = t203sytkj1.Shkihkn_shri2_kngk
                    t201snkb2.Shkihkn3_shri_mei = t203sytkj1.Shkihkn_shuri3_kbn
                    t201snkb2.Shkihkn3_shhri_kngk = t203sytkj1.Shkihkn_shri3_kngk
                    t201snkb2.Kysi2_kkkn_mei = t203sytkj1.Kysi_shuri2_mei
                    t201snkb2.Kysi2_shhri_kngk = t203sytkj1.Kysi_shri2_kngk
                    t201snkb2.Kysi3_kkkn_mei = t203sytkj1.Kysi_shuri3_mei
                    t201snkb2.Kysi3_shhri_kngk = t203sytkj1.Kysi_shri3_kngk
                Else
                    ' With no T203 rows, these eight fields are set to Nothing rather than keeping
                    ' the values read from T201.
                    t201snkb2.Shkihkn2_shri_mei = Nothing
                    t201snkb2.Shkihkn2_shhri_kngk = Nothing
                    t201snkb2.Shkihkn3_shri_mei = Nothing
                    t201snkb2.Shkihkn3_shhri_kngk = Nothing
                    t201snkb2.Kysi2_kkkn_mei = Nothing
                    t201snkb2.Kysi2_shhri_kngk = Nothing
                    t201snkb2.Kysi3_kkkn_mei = Nothing
                    t201snkb2.Kysi3_shhri_kngk = Nothing
                End If

                t201snkb2in.T201_snkb2 = t201snkb2
                t201snkb2dlayer.InsertT201snkb2(t201snkb2in)

            End If

            '*************************************************************
            '源泉管掌の定額経過的（２などの数字が付く全て）の計算方式の情報　更新処理
            '*************************************************************
            t206snkb42 = New T206_snkb42
            t206snkb42dlayer = New T206snkb42DLayer("", tr)
            t206snkb42listout = New T206snkb42DLayer_SelectT206snkb4201ListOut
            t206snkb42listout = t206snkb42dlayer.SelectT206snkb4201List()
            t206snkb42in = New T206snkb42DLayer_InsertT206snkb42In
            If t206snkb42listout.T206_snkb42list.Count > 0 Then
                ' The T206 row is held in memory before the delete. Its A1 and A2 amounts come
                ' from the first T221 row's C2 and C3 *_bk fields.
                t206snkb42 = t206snkb42listout.T206_snkb42list.Item(0)
                t206snkb42dlayer.DeleteT206snkb4201()

                t221_snk_krks = New T221_snk_krks
                snkkrkslistout = New T221snkkrksDLayer_SelectT221snkkrks01ListOut
                snkkrkslistout = snkkrksdlayer.SelectT221snkkrks01List()
                If snkkrkslistout.T221snkkrkslist.Count > 0 Then
                    t221_snk_krks = snkkrkslistout.T221snkkrkslist.Item(0)
                    t206snkb42.Hsijsnst_aosr_A1_kngk = t221_snk_krks.Hsijsnst_aosr_C2_kngk_bk
                    t206snkb42.Krks_zts_snshts_tkti_A1_kngk = t221_snk_krks.Krks_zts_snshts_tkti_C2_kngk_bk
                    t206snkb42.Krks_blu_sanrinigi_ykngitu_jnsnshts_A2_kngk = t221_snk_krks.Krks_blu_sanrinigi_ykngitu_jnsnshts_C3_kngk_bk
                    t206snkb42.Krks_wht_sanrinigi_ykngitu_tktijnsnshts_A2_kngk = t221_snk_krks.Krks_wht_sanrinigi_ykngitu_tktijnsnshts_C3_kngk_bk
                Else
                    ' With no T221 rows, the four carried amounts are set to Nothing instead of
                    ' keeping their T206 values.
                    t206snkb42.Hsijsnst_aosr_A1_kngk = Nothing
                    t206snkb42.Krks_zts_snshts_tkti_A1_kngk = Nothing
                    t206snkb42.Krks_blu_sanrinigi_ykngitu_jnsnshts_A2_kngk = Nothing
                    t206snkb42.Krks_wht_sanrinigi_ykngitu_tktijnsnshts_A2_kngk = Nothing
                End If
                'ANo.47-7 一貫No.92、93
                t206snkb42.Krks_blu_jnsn_2dan_yy = EditDate.EditNengo2(CStr(t206snkb42.Kaik_nend - 2))
                t206snkb42.Krks_wht_tktijnsn_2dan_yy = EditDate.EditNengo2(CStr(t206snkb42.Kaik_nend - 2))
                t206snkb42.Krks_blu_jnsn_3dan_yy = Nothing
                t206snkb42.Krks_wht_tktijnsn_3dan_yy = Nothing

                t206snkb42.Krks_blu_sanrinigi_ykngitu_jnsnshts_A3_kngk = Nothing
                t206snkb42.Krks_blu_sanrinigi_ykngitu_jnsnshts_B3_kngk = Nothing
                t206snkb42.Krks_blu_sanrinigi_ykngitu_jnsnshts_C3_kngk = Nothing
                t206snkb42.Krks_wht_sanrinigi_ykngitu_tktijnsnshts_A3_kngk = Nothing
                t206snkb42.Krks_wht_sanrinigi_ykngitu_tktijnsnshts_B3_kngk = Nothing
                t206snkb42.Krks_wht_sanrinigi_ykngitu_tktijnsnshts_C3_kngk = Nothing
                t206snkb42in.T206_snkb42 = t206snkb42
                t206snkb42dlayer.InsertT206snkb42(t206snkb42in)

            End If
            '*************************************************************
            '開始情報（退避）の計算方式　更新処理
            '*************************************************************
            t207snkknrin = New T207snkknrDlayer_UpdateT207snkknrIn
            t207snkknrlistout = New T207snkknrDLayer_SelectT207snkknr01ListOut
            t207snkknr = New T207_snkknr
            t207snkknrdlayer = New T207snkknrDLayer("", tr)
            t207snkknrlistout = t207snkknrdlayer.SelectT207snkknr01List()
            '更新処理
            If (t207snkknrlistout.T207_snkknrlist.Count > 0) Then
                ' T207 differs from the other tables: its first row is updated in place with
                ' Krks_flg set to True, with no delete and re-insert.
                t207snkknr = t207snkknrlistout.T207_snkknrlist.Item(0)
                'コンバート後データをセット
                t207snkknr.Krks_flg = True
                'コンバート後データの設定
                t207snkknrin.T207_snkknr = t207snkknr
                '更新処理
                t207snkknrdlayer.UpdateT207snkknr(t207snkknrin)

            End If

            '*************************************************************
            '串の計算方式（連結）　更新処理
            '*************************************************************
            t219ksnsyndlayer = New T219ksnsynDlayer("", tr)
            t219ksnsyn = New T219_ksn_syn
            t219ksnsynlistout = New T219ksnsynDlayer_SelectT219ksnsynIn01ListOut
            t219ksnsynin = New T219ksnsynDlayer_InsertT219ksnsynIn

            '差し込み連結の情報を検索
            t219ksnsynlistout = t219ksnsyndlayer.SelectT219ksnsyn01List()
            If t219ksnsynlistout.T219_ksnsynlist.Count > 0 Then
                t219ksnsyn = t219ksnsynlistout.T219_ksnsynlist.Item(0)
                ' The delete is called only after the first T219 row has been copied into
                ' t219ksnsyn.
                t219ksnsyndlayer.DeleteT219ksnsyn()

                '全件平均開始給与年額の計算方式を取得
                t000_asnkst = New T100_asnkst
                t000asnkstlistout1 = New T100asnkstDLayer_SelectT100asnkst01ListOut
                t000asnkstlistout1 = t000asnkstdlayer.SelectT100asnkst01List

                ' The first T100_asnkst row supplies Sth_sgk_koj_kngk. When T100 has no rows, the
                ' field becomes Nothing rather than keeping the T219 value.
                If t000asnkstlistout1.T100_asnkstlist.Count > 0 Then
                    t000_asnkst = t000asnkstlistout1.T100_asnkstlist.Item(0)
                    '全件平均開始給与年額：コンバート前.全件平均開始給与年額
                    t219ksnsyn.Sth_sgk_koj_kngk = t000_asnkst.Sth_sgk_koj_kngk
                Else
                    t219ksnsyn.Sth_sgk_koj_kngk = Nothing
                End If

                t219ksnsynin.T219_ksnsyn = t219ksnsyn
                t219ksnsyndlayer.InsertT219ksnsyn(t219ksnsynin)

            End If


            '*************************************************************
            '個別情報（控除） 計算方式　更新処理
            '*************************************************************
            t302knisnkdlayer = New T302knisnkDLayer("", tr)
            t302_knisnk = New T302_knisnk
            t302knisnkout = New T302knisnkDLayer_SelectT302knisnk01ListOut
            t302knisnkin = New T302knisnkDLayer_InsertT302knisnkIn

            '既に存在しているレコードを検索
            t302knisnkout = t302knisnkdlayer.SelectT302knisnk01List()
            If t302knisnkout.T302_knisnklist.Count > 0 Then '存在していた場合
                t302_knisnk = t302knisnkout.T302_knisnklist.Item(0)
                t302knisnkdlayer.DeleteT302knisnk01()

                ' Only Krksg_shkai_flg changes; every other column of the first T302 row is
                ' written back as read.
                t302_knisnk.Krksg_shkai_flg = True
                t302knisnkin.T302_knisnk = t302_knisnk
                t302knisnkdlayer.InsertT302knisnk(t302knisnkin)
            End If

            '*************************************************************
            '個人情報（源泉）　更新処理
            '*************************************************************
            t305ipnsnkdlayer = New T305ipnsnkDlayer("", tr)
            t305ipnsnk = New T305_ipnsnk
            t305ipnsnkout = New T305ipnsnkDlayer_SelectT305ipnsnk01ListOut
            t305ipnsnkin = New T305ipnsnkDlayer_InsertT305ipnsnkIn

            '既に存在しているレコードを検索
            t305ipnsnkout = t305ipnsnkdlayer.SelectT305ipnsnk01List()
            If t305ipnsnkout.T305_ipnsnklist.Count > 0 Then '存在していた場合
                t305ipnsnk = t305ipnsnkout.T305_ipnsnklist.Item(0)
                t305ipnsnkdlayer.DeleteT305ipnsnk01()

                ' As with T302, only Krksg_shkai_flg is set on the first T305 row before it is
                ' re-inserted.
                t305ipnsnk.Krksg_shkai_flg = True
                t305ipnsnkin.T305_ipnsnk = t305ipnsnk
                t305ipnsnkdlayer.InsertT305ipnsnk(t305ipnsnkin)
            End If

            '*************************************************************
            'コミット
            '*************************************************************
            tr.Commit()
            ' Cleared after Commit so that if CloseDB below throws, the Catch block does not call
            ' Rollback on a transaction that has already committed.
            tr = Nothing

            'DB切断する
            DBConnection.CloseDB()

        Catch ex2013toNowestApEx As BRAApplicationException

            '意図して発生させた例外はそのまま投げる
            '（発生元でロールバック処理は行われている）
            Throw ex2013toNowestApEx

        Catch ex2013toNowestEx As Exception

            ' The original exception is logged here because the BRASystemException thrown
            ' afterward is built only from the message code and logFilePath.
            _logger.WriteErrorLog(processName, ex2013toNowestEx, "ZZM499E", Nothing)
            'ロールバックする
            If tr IsNot Nothing Then
                ' tr is Nothing when the failure came before BeginTransaction, for example in
                ' VersionUpCheck or the DDL loop, or after Commit. In those cases no rollback is
                ' attempted.
                tr.Rollback()
            End If
            'その他の例外はシステムエラーのメッセージでSystemExceptionをスロー
            Throw New BRASystemException("MXM500E", New String() {logFilePath})

        Finally
            '処理終了のログ
            DBConnection.CloseDB()
            ' Runs on success and on both Catch paths. CloseDB is therefore also called after the
            ' explicit close on the success path, and the end log follows every start log written
            ' at the top.
            _logger.WriteInfoLog(processName, "MXM002W", Nothing, Nothing)

        End Try

    End Sub

End Class
End Namespace
