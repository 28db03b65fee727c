' Upgrades a local SQL Server Compact accounting database to a newer data layout and reports
' through the ByRef flag whether tax categories were already converted. When the backup check on
' the old file returns True, it first applies DDL. It then opens one transaction and, in a fixed
' order, edits the header row, recodes tax-category codes on journal rows by date and journal
' kind, rebuilds the tax-code master, and resets aggregation and return tables. It also moves
' filing details from one return table to another and writes a new version row before committing.
' Raw statements go through execSQL on the shared connection, while the data-layer objects are
' each built on the same transaction, so one rollback in the Catch covers everything that follows
' BeginTransaction.
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Utility
Imports Cylelix.BRA.Common.Dlayer
Imports System.Reflection
Imports Cylelix.BRA.Common.Common.Presentation
Imports Cylelix.BRA.Nichijou.Common
Imports System.Data.SqlServerCe

Namespace Flayer
Partial Public Class ConvSdfMainF

#Region "内部変数"
#End Region

#Region "バージョンアップ"
    ''' <summary>
    ''' 2014sdf⇒2016sdf変換処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConvKaikSdf2014to2015(ByRef out_ZeikubunConverted As Boolean)

        '処理名取得(自関数名)
        Dim sProcName As String = MethodBase.GetCurrentMethod.Name
        ' Declared outside the Try so the general Catch can roll it back; it is set to Nothing
        ' right after Commit so a later failure never rolls back work that is already committed.
        Dim tran As SqlCeTransaction = Nothing
        Try
            ' Paired with the end-of-process log in the Finally, which is written on success and
            ' on every failure path.
            _logger.WriteInfoLog(sProcName, "MXM001W")

            Dim T020_sdfverBean As T020_sdfver = Nothing
            Dim T020sdfverDlayer As T020sdfverDlayer = Nothing
            Dim T020sdfverDLayer_InsertT020sdfverIn As T020sdfverDLayer_InsertT020sdfverIn = Nothing
            ' Runs before any schema or data change; if it throws, nothing has been modified yet
            ' and the Finally still closes the connection and logs.
            VersionUpCheck(sProcName, 84)
            ' The DDL runs only when this call returns True, and it runs before BeginTransaction
            ' below, so rolling back tran in the Catch cannot undo it.
            If Taihiテーブルレイアウト変更前SdfFile("VersionUpTmp2015") Then
                ExecDDL2014toNewest()
            End If

            ' conn carries the raw UPDATE, DELETE and INSERT strings passed to execSQL, while
            ' every data-layer object below is constructed with tran instead.
            Dim conn As SqlCeConnection = DBConnection.GetConnection()
            tran = DBConnection.BeginTransaction()

            ' ID:1086 処理名称変更
            Dim t000 As T000_khnjh
            ' Built on tran so the header edit commits or rolls back together with the rest of the
            ' conversion.
            Dim T000khnjhDLayer As New T000khnjhDLayer("", tran)
            ' T000_khnjh編集 
            t000 = EditT000コンバート後更新データ(T000khnjhDLayer)

            ' コンバート後の開発バージョンを作成済としてクリア
            t000.Snkksh_shoh_ver_no = Nothing
            ' Writes back the edited header, including the version number that was just set to
            ' Nothing.
            Dim T000khnjhDLayer_UpdateT000khnjhIn As New T000khnjhDLayer_UpdateT000khnjhIn
            T000khnjhDLayer_UpdateT000khnjhIn.T000_khnjh = t000
            T000khnjhDLayer.UpdateT000khnjh(T000khnjhDLayer_UpdateT000khnjhIn)

            ' Add Start 2015/01/14
            ' 税区分変換済みかどうかを設定する
            If t000.Tndshhiz_flg = True Then
                ' True when either header flag is set, for example Tndshhiz_flg False and
                ' Jndshhiz_flg True gives True, and only both False gives False; the caller's
                ' variable is assigned here, before later steps that may still throw.
                out_ZeikubunConverted = True
            ElseIf t000.Jndshhiz_flg = True Then
                out_ZeikubunConverted = True
            Else
                out_ZeikubunConverted = False
            End If
            ' Add End 2015/01/14

            ' ■帳票印刷区分、設定パラメータ値制御区分
            ' 帳票印刷区分「1:仮受消費税(8%対象)」～「5:仮払消費税(5%対象(経過措置適用))」を経過措置分のレコードへ変換する
            ' 適用期間の場合
            execSQL("UPDATE T001_swk SET krkt_z_kbn = 51 WHERE krkt_z_kbn = 1 AND Convert(NVARCHAR,denp_date,111) <= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET krkt_z_kbn = 52 WHERE krkt_z_kbn = 2 AND Convert(NVARCHAR,denp_date,111) <= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET krkt_z_kbn = 53 WHERE krkt_z_kbn = 3 AND Convert(NVARCHAR,denp_date,111) <= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET krkt_z_kbn = 54 WHERE krkt_z_kbn = 4 AND Convert(NVARCHAR,denp_date,111) <= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET krkt_z_kbn = 55 WHERE krkt_z_kbn = 5 AND Convert(NVARCHAR,denp_date,111) <= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET krkt_z_kbn = 57 WHERE krkt_z_kbn = 7 AND Convert(NVARCHAR,denp_date,111) <= '2014/03/31'", conn)

            execSQL("UPDATE T001_swk SET kskt_z_kbn = 51 WHERE kskt_z_kbn = 1 AND Convert(NVARCHAR,denp_date,111) <= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET kskt_z_kbn = 52 WHERE kskt_z_kbn = 2 AND Convert(NVARCHAR,denp_date,111) <= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET kskt_z_kbn = 53 WHERE kskt_z_kbn = 3 AND Convert(NVARCHAR,denp_date,111) <= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET kskt_z_kbn = 54 WHERE kskt_z_kbn = 4 AND Convert(NVARCHAR,denp_date,111) <= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET kskt_z_kbn = 55 WHERE kskt_z_kbn = 5 AND Convert(NVARCHAR,denp_date,111) <= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET kskt_z_kbn = 57 WHERE kskt_z_kbn = 7 AND Convert(NVARCHAR,denp_date,111) <= '2014/03/31'", conn)
            ' 適用期間の場合
            execSQL("UPDATE T001_swk SET krkt_z_kbn = 81 WHERE krkt_z_kbn = 1 AND Convert(NVARCHAR,denp_date,111) >= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET krkt_z_kbn = 82 WHERE krkt_z_kbn = 2 AND Convert(NVARCHAR,denp_date,111) >= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET krkt_z_kbn = 83 WHERE krkt_z_kbn = 3 AND Convert(NVARCHAR,denp_date,111) >= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET krkt_z_kbn = 84 WHERE krkt_z_kbn = 4 AND Convert(NVARCHAR,denp_date,111) >= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET krkt_z_kbn = 85 WHERE krkt_z_kbn = 5 AND Convert(NVARCHAR,denp_date,111) >= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET krkt_z_kbn = 87 WHERE krkt_z_kbn = 7 AND Convert(NVARCHAR,denp_date,111) >= '2014/03/31'", conn)

            execSQL("UPDATE T001_swk SET kskt_z_kbn = 81 WHERE kskt_z_kbn = 1 AND Convert(NVARCHAR,denp_date,111) >= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET kskt_z_kbn = 82 WHERE kskt_z_kbn = 2 AND Convert(NVARCHAR,denp_date,111) >= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET kskt_z_kbn = 83 WHERE kskt_z_kbn = 3 AND Convert(NVARCHAR,denp_date,111) >= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET kskt_z_kbn = 84 WHERE kskt_z_kbn = 4 AND Convert(NVARCHAR,denp_date,111) >= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET kskt_z_kbn = 85 WHERE kskt_z_kbn = 5 AND Convert(NVARCHAR,denp_date,111) >= '2014/03/31'", conn)
            execSQL("UPDATE T001_swk SET kskt_z_kbn = 87 WHERE kskt_z_kbn = 7 AND Convert(NVARCHAR,denp_date,111) >= '2014/03/31'", conn)
            ' Pattern journal rows carry no date, so every row with swk_kbn 1 goes straight to 80
            ' + n for each of the two code columns.
            execSQL("UPDATE T003_swkjr SET krkt_z_kbn = 81 WHERE krkt_z_kbn = 1 AND swk_kbn = 1", conn)
            execSQL("UPDATE T003_swkjr SET krkt_z_kbn = 82 WHERE krkt_z_kbn = 2 AND swk_kbn = 1", conn)
            execSQL("UPDATE T003_swkjr SET krkt_z_kbn = 83 WHERE krkt_z_kbn = 3 AND swk_kbn = 1", conn)
            execSQL("UPDATE T003_swkjr SET krkt_z_kbn = 84 WHERE krkt_z_kbn = 4 AND swk_kbn = 1", conn)
            execSQL("UPDATE T003_swkjr SET krkt_z_kbn = 85 WHERE krkt_z_kbn = 5 AND swk_kbn = 1", conn)
            execSQL("UPDATE T003_swkjr SET krkt_z_kbn = 87 WHERE krkt_z_kbn = 7 AND swk_kbn = 1", conn)
            execSQL("UPDATE T003_swkjr SET kskt_z_kbn = 81 WHERE kskt_z_kbn = 1 AND swk_kbn = 1", conn)
            execSQL("UPDATE T003_swkjr SET kskt_z_kbn = 82 WHERE kskt_z_kbn = 2 AND swk_kbn = 1", conn)
            execSQL("UPDATE T003_swkjr SET kskt_z_kbn = 83 WHERE kskt_z_kbn = 3 AND swk_kbn = 1", conn)
            execSQL("UPDATE T003_swkjr SET kskt_z_kbn = 84 WHERE kskt_z_kbn = 4 AND swk_kbn = 1", conn)
            execSQL("UPDATE T003_swkjr SET kskt_z_kbn = 85 WHERE kskt_z_kbn = 5 AND swk_kbn = 1", conn)
            execSQL("UPDATE T003_swkjr SET kskt_z_kbn = 87 WHERE kskt_z_kbn = 7 AND swk_kbn = 1", conn)

            ' 仮受消費税(8%対象)～仮払消費税(5%対象(経過措置適用))関連の税区分と仮受金・仮払金区分以外を削除
            execSQL("UPDATE T003_swkjr SET krkt_z_kbn = NULL WHERE krkt_z_kbn = 1 AND swk_kbn <> 1", conn)
            execSQL("UPDATE T003_swkjr SET krkt_z_kbn = NULL WHERE krkt_z_kbn = 2 AND swk_kbn <> 1", conn)
            execSQL("UPDATE T003_swkjr SET krkt_z_kbn = NULL WHERE krkt_z_kbn = 3 AND swk_kbn <> 1", conn)
            execSQL("UPDATE T003_swkjr SET krkt_z_kbn = NULL WHERE krkt_z_kbn = 4 AND swk_kbn <> 1", conn)
            execSQL("UPDATE T003_swkjr SET krkt_z_kbn = NULL WHERE krkt_z_kbn = 5 AND swk_kbn <> 1", conn)
            execSQL("UPDATE T003_swkjr SET krkt_z_kbn = NULL WHERE krkt_z_kbn = 7 AND swk_kbn <> 1", conn)

            execSQL("UPDATE T003_swkjr SET kskt_z_kbn = NULL WHERE kskt_z_kbn = 1 AND swk_kbn <> 1", conn)
            execSQL("UPDATE T003_swkjr SET kskt_z_kbn = NULL WHERE kskt_z_kbn = 2 AND swk_kbn <> 1", conn)
            execSQL("UPDATE T003_swkjr SET kskt_z_kbn = NULL WHERE kskt_z_kbn = 3 AND swk_kbn <> 1", conn)
            execSQL("UPDATE T003_swkjr SET kskt_z_kbn = NULL WHERE kskt_z_kbn = 4 AND swk_kbn <> 1", conn)
            execSQL("UPDATE T003_swkjr SET kskt_z_kbn = NULL WHERE kskt_z_kbn = 5 AND swk_kbn <> 1", conn)
            execSQL("UPDATE T003_swkjr SET kskt_z_kbn = NULL WHERE kskt_z_kbn = 7 AND swk_kbn <> 1", conn)

            ' 消費税コードは8%(対象)～5%(対象(経過措置適用))及び税外到到達税区分を再設定
            '  課税
            execSQL("delete from T006_cd where code_kbn = '002'", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '1', '101', '1', '課税10%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '2', '102', '2', '課税10%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '3', '103', '3', '課税10%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '4', '104', '4', '課税10%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '5', '105', '5', '課税10%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '7', '107', '6', '混合10%')", conn)

            ' out_cd values repeat across the rate groups, so out_cd '1' appears with in_cd 101,
            ' 81 and 51; only in_cd tells the rows apart, and the 51 to 57 and 81 to 87 values
            ' match the codes written to the journal tables above.
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '1', '81', '7', '課税8%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '2', '82', '8', '課税8%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '3', '83', '9', '課税8%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '4', '84', '10', '課税8%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '5', '85', '11', '課税8%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '7', '87', '12', '混合8%')", conn)

            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '1', '51', '13', '課税5%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '2', '52', '14', '課税5%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '3', '53', '15', '課税5%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '4', '54', '16', '課税5%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '5', '55', '17', '課税5%')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '7', '57', '18', '混合5%')", conn)

            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '0', '6', '19', '非課税')", conn)
            execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) " _
                    & "values ('002', '8', '8', '20', '税外等')", conn)


            ' T010
            execSQL("UPDATE T010_swksysskj SET krkt_z_kbn = NULL WHERE krkt_z_kbn IN(1,2,3,4,5,7)", conn)
            execSQL("UPDATE T010_swksysskj SET kskt_z_kbn = NULL WHERE kskt_z_kbn IN(1,2,3,4,5,7)", conn)

            ' 14_税区分表制御マスタ　5%区分を登録 
            execSQL("INSERT INTO T014_zeikubun_seigyo(zeiritsu_kubun, zeiritsu_name, zeikubun_code_range_from, zeikubun_code_range_to, tekiyo_umu, saishukoshin_date, saishukoshin_user)" _
                    & "VALUES (5, '5%分', 51, 57, 'true', GETDATE(), 'SYSTEM');", conn)


            ' ■税区分別集計
            ' T200_snkb1
            execSQL("UPDATE T200_snkb1 SET kfkn_koj_kbn = NULL, seto_kfkn_tkbts_koj_kbn = NULL", conn)

            ' T201_snkb2
            execSQL("UPDATE T201_snkb2 SET snsi_kfkn_kngk = NULL", conn)
            ' T203_sytkj1
            execSQL("UPDATE T203_sytkj1 SET snsiknrn_kfkn_kngk = NULL, kfkn_Bx08_kngk = NULL, kfkn_koj_D_E_kngk = NULL, kfkn_F_G_kngk = NULL", conn)

            ' T206_snkb42
            Dim T206_snkb42_In As T206_snkb42
            ' The next block rebuilds the first T206 row: it is read into memory, deleted, edited
            ' and inserted again, all on tran.
            Dim T206snkb42DLayer As New T206snkb42DLayer("", tran)
            Dim T206snkb42DLayer_SelectT206snkb4201ListOut As T206snkb42DLayer_SelectT206snkb4201ListOut
            T206snkb42DLayer_SelectT206snkb4201ListOut = T206snkb42DLayer.SelectT206snkb4201List()
            ' Skipped entirely when the table is empty; otherwise only element 0 of the list is
            ' carried forward.
            If T206snkb42DLayer_SelectT206snkb4201ListOut.T206_snkb42list.Count > 0 Then
                T206_snkb42_In = T206snkb42DLayer_SelectT206snkb4201ListOut.T206_snkb42list(0)

                ' From here until the insert, the row exists only in T206_snkb42_In; if anything
                ' in between throws, the rollback in the general Catch is what restores it.
                T206snkb42DLayer.DeleteT206snkb4201()

                Dim T221snkkrksDlayer As New T221snkkrksDlayer("", tran)
                Dim T221snkkrksDLayer_SelectT221snkkrks01ListOut As T221snkkrksDLayer_SelectT221snkkrks01ListOut
                T221snkkrksDLayer_SelectT221snkkrks01ListOut = T221snkkrksDlayer.SelectT221snkkrks01List()
                Dim T221_snk_krks As T221_snk_krks
                ' The four A amounts are taken from the first T221 row's _bk amounts; when T221
                ' has no rows they are set to Nothing rather than left at their old values.
                If T221snkkrksDLayer_SelectT221snkkrks01ListOut.T221snkkrkslist.Count > 0 Then
                    T221_snk_krks = T221snkkrksDLayer_SelectT221snkkrks01ListOut.T221snkkrkslist(0)
                    T206_snkb42_In.Hsijsnst_aosr_4nen_A_kngk = T221_snk_krks.Hsijsnst_aosr_C1_kngk_bk
                    T206_snkb42_In.Krks_zts_snshts_tkti_4nen_A_kngk = T221_snk_krks.Krks_zts_snshts_tkti_C1_kngk_bk
                    T206_snkb42_In.H23blu_yokengaito_junsonshitsu_sanrin_igai_A_kngk = T221_snk_krks.Krks_blu_sanrinigi_ykngitu_jnsnshts_C2_kngk_bk
                    T206_snkb42_In.H23wht_yokengaito_tokuteijunsonshitsu_sanrin_igai_A_kngk = T221_snk_krks.Krks_wht_sanrinigi_ykngitu_tktijnsnshts_C2_kngk_bk
                Else
                    T206_snkb42_In.Hsijsnst_aosr_4nen_A_kngk = Nothing
                    T206_snkb42_In.Krks_zts_snshts_tkti_4nen_A_kngk = Nothing
                    T206_snkb42_In.H23blu_yokengaito_junsonshitsu_sanrin_igai_A_kngk = Nothing
                    T206_snkb42_In.H23wht_yokengaito_tokuteijunsonshitsu_sanrin_igai_A_kngk = Nothing
                End If

                ' 開始事業年度の4年前の年度を設定
                T206_snkb42_In.Krks_4nen_yy = EditDate.EditNengo2(CStr(T206_snkb42_In.Kaik_nend - 4))

                ' クリア
                T206_snkb42_In.Krks_blu_jnsn_2dan_yy = Nothing
                T206_snkb42_In.Krks_wht_tktijnsn_2dan_yy = Nothing
                T206_snkb42_In.Krks_blu_sanrinigi_ykngitu_jnsnshts_A2_kngk = Nothing
                T206_snkb42_In.Krks_blu_sanrinigi_ykngitu_jnsnshts_B2_kngk = Nothing
                T206_snkb42_In.Krks_blu_sanrinigi_ykngitu_jnsnshts_C2_kngk = Nothing
                T206_snkb42_In.Krks_wht_sanrinigi_ykngitu_tktijnsnshts_A2_kngk = Nothing
                T206_snkb42_In.Krks_wht_sanrinigi_ykngitu_tktijnsnshts_B2_kngk = Nothing
                T206_snkb42_In.Krks_wht_sanrinigi_ykngitu_tktijnsnshts_C2_kngk = Nothing

                ' The inserted row carries the copied amounts, the recomputed year and the eight
                ' fields cleared just above.
                Dim T206snkb42DLayer_InsertT206snkb42In As New T206snkb42DLayer_InsertT206snkb42In
                T206snkb42DLayer_InsertT206snkb42In.T206_snkb42 = T206_snkb42_In
                T206snkb42DLayer.InsertT206snkb42(T206snkb42DLayer_InsertT206snkb42In)
            End If

            'Add 20131117 Start
            Dim T207_snkknr As T207_snkknr = Nothing
            Dim T207snkknrDlayer_UpdateT207snkknr As T207snkknrDlayer_UpdateT207snkknrIn = Nothing

            Dim T207snkknrDLayer As T207snkknrDLayer = Nothing
            Dim T207snkknrDLayer_SelectT207snkknr01ListOut As T207snkknrDLayer_SelectT207snkknr01ListOut = Nothing

            T207snkknrDlayer_UpdateT207snkknr = New T207snkknrDlayer_UpdateT207snkknrIn
            T207snkknrDLayer_SelectT207snkknr01ListOut = New T207snkknrDLayer_SelectT207snkknr01ListOut
            T207_snkknr = New T207_snkknr
            T207snkknrDLayer = New T207snkknrDLayer("", tran)

            ' T207_snkknr
            T207snkknrDLayer_SelectT207snkknr01ListOut = T207snkknrDLayer.SelectT207snkknr01List()
            ' Only the first T207 row is touched; its Krks_flg is set and written back in place,
            ' and an empty table leaves nothing to update.
            If T207snkknrDLayer_SelectT207snkknr01ListOut.T207_snkknrlist.Count > 0 Then
                T207_snkknr = T207snkknrDLayer_SelectT207snkknr01ListOut.T207_snkknrlist(0)
                ' 一連処理済とする
                T207_snkknr.Krks_flg = True
                T207snkknrDlayer_UpdateT207snkknr.T207_snkknr = T207_snkknr
                T207snkknrDLayer.UpdateT207snkknr(T207snkknrDlayer_UpdateT207snkknr)
            End If
            'Add 20131117 End

            ' ■消費税申告書用
            ' ・T300_ipnkniknr
            execSQL("UPDATE T300_ipnkniknr SET shohz_tio_flg = 'false'", conn)

            ' ・T302_knisnk
            ClearRecords("T302_knisnk", conn)

            ' ・T303_knifhy5
            ClearRecords("T303_knifhy5", conn)

            ' ・T305_ipnsnk
            ClearRecords("T305_ipnsnk", conn)

            ' ・T306_ipnfhy2
            ClearRecords("T306_ipnfhy2", conn)

            ' ・T308_ipnkshhead
            ClearRecords("T308_ipnkshhead", conn)

            ' ・T309_ipndatacheck
            ClearRecords("T309_ipndatacheck", conn)

            ' ・T310_ipnjytkih
            For i As Integer = 5 To 3 Step -1
                Dim val As String = i.ToString()
                Dim nextVal As String = (i + 1).ToString()
                ' 仮受消費税を引き継ぐ
                execSQL("UPDATE T310_ipnjytkih SET syk_kmk" + nextVal + "_kngk = syk_kmk" + val + "_kngk WHERE ksnhysyk_kbn = 2", conn)
            Next

            ' 移送元の集計科目3をクリア
            execSQL("UPDATE T310_ipnjytkih SET syk_kmk3_kngk = NULL WHERE ksnhysyk_kbn = 2", conn)
            ' フィールドのクリア(0はクリア)
            execSQL("UPDATE T310_ipnjytkih SET syk_kmk1_kngk = NULL WHERE syk_kmk1_kngk = 0", conn)
            execSQL("UPDATE T310_ipnjytkih SET syk_kmk2_kngk = NULL WHERE syk_kmk2_kngk = 0", conn)
            execSQL("UPDATE T310_ipnjytkih SET syk_kmk3_kngk = NULL WHERE syk_kmk3_kngk = 0", conn)
            execSQL("UPDATE T310_ipnjytkih SET syk_kmk4_kngk = NULL WHERE syk_kmk4_kngk = 0", conn)
            execSQL("UPDATE T310_ipnjytkih SET syk_kmk5_kngk = NULL WHERE syk_kmk5_kngk = 0", conn)
            execSQL("UPDATE T310_ipnjytkih SET syk_kmk6_kngk = NULL WHERE syk_kmk6_kngk = 0", conn)


            ' T312_ipnkztrhkngksyk
            Dim T312_ipnkztrhkngksyk_In As T312_ipnkztrhkngksyk
            Dim T312ipnkztrhkngksykDlayer As New T312ipnkztrhkngksykDlayer("", tran)
            Dim T312ipnkztrhkngksykDlayer_SelectT312ipnkztrhkngksyk01ListOut As T312ipnkztrhkngksykDlayer_SelectT312ipnkztrhkngksyk01ListOut
            T312ipnkztrhkngksykDlayer_SelectT312ipnkztrhkngksyk01ListOut = T312ipnkztrhkngksykDlayer.SelectT312ipnkztrhkngksyk01List()
            ' The T312 row is copied into T304, then its copied fields are cleared and it is
            ' rewritten; with no T312 row, this whole section is skipped.
            If T312ipnkztrhkngksykDlayer_SelectT312ipnkztrhkngksyk01ListOut.T312_ipnkztrhkngksyklist.Count > 0 Then
                T312_ipnkztrhkngksyk_In = T312ipnkztrhkngksykDlayer_SelectT312ipnkztrhkngksyk01ListOut.T312_ipnkztrhkngksyklist(0)

                Dim T304knisrhumDLayer As New T304knisrhumDLayer("", tran)
                Dim T304knisrhumDLayer_SelectT304knisrhum01ListOut As T304knisrhumDLayer_SelectT304knisrhum01ListOut
                'データを移行する前に、同名のデータを相手方から削除すること（キー重複を避けるため）
                T304knisrhumDLayer_SelectT304knisrhum01ListOut = T304knisrhumDLayer.SelectT304knisrhum01List()
                Dim T304_knisrhum_In As T304_knisrhum = Nothing
                ' Three cases: T304 empty, so a new record is built; T304 present and older than
                ' T312, so that record is reused, deleted and inserted again with new values; T304
                ' present and same age or newer, so the record stays Nothing and T304 is left as
                ' it is.
                If T304knisrhumDLayer_SelectT304knisrhum01ListOut.T304_knisrhumlist.Count > 0 Then
                    If T304knisrhumDLayer_SelectT304knisrhum01ListOut.T304_knisrhumlist(0).Sishksn_date < _
                            T312_ipnkztrhkngksyk_In.Sishksn_date Then
                        ' 最終処理日時が移送元より古い場合
                        ' 内容を削除し新規保存する
                        T304_knisrhum_In = T304knisrhumDLayer_SelectT304knisrhum01ListOut.T304_knisrhumlist(0)
                        T304knisrhumDLayer.DeleteT304knisrhum01()
                    End If
                Else
                    T304_knisrhum_In = New T304_knisrhum
                End If
                ' A reused T304 record keeps its own values in every field not assigned below,
                ' because only the listed fields are overwritten.
                If T304_knisrhum_In IsNot Nothing Then
                    T304_knisrhum_In.Kaik_nen_date = T312_ipnkztrhkngksyk_In.Kaik_nen_date
                    T304_knisrhum_In.Jgynusi_mei = T312_ipnkztrhkngksyk_In.Jgynusi_mei
                    T304_knisrhum_In.Kzkkn_str_date = T312_ipnkztrhkngksyk_In.Kzkkn_str_date
                    T304_knisrhum_In.Kzkkn_end_date = T312_ipnkztrhkngksyk_In.Kzkkn_end_date
                    T304_knisrhum_In.Kjkkn_kzurag_kngk = T312_ipnkztrhkngksyk_In.Kjkkn_kzurag_kngk
                    T304_knisrhum_In.Znnen_kzurag_kngk = T312_ipnkztrhkngksyk_In.Znnen_kzurag_kngk
                    T304_knisrhum_In.Chkn_nfz_kngk = T312_ipnkztrhkngksyk_In.Chkn_nfz_kngk
                    T304_knisrhum_In.Chkn_nfjotwr_kngk = T312_ipnkztrhkngksyk_In.Chkn_nfjotwr_kngk
                    T304_knisrhum_In.Gep_kjn_kbn = T312_ipnkztrhkngksyk_In.Gep_kjn_kbn
                    T304_knisrhum_In.Nbh_kjn_kbn = T312_ipnkztrhkngksyk_In.Nbh_kjn_kbn
                    T304_knisrhum_In.Koj_snkkjn_kbn = T312_ipnkztrhkngksyk_In.Koj_snkkjn_kbn
                    T304_knisrhum_In.Gnknshg_kaik_kbn = T312_ipnkztrhkngksyk_In.Gnknshg_kaik_kbn
                    T304_knisrhum_In.Snkjkksk_kbn = T312_ipnkztrhkngksyk_In.Snkjkksk_kbn
                    T304_knisrhum_In.Shnse_date = T312_ipnkztrhkngksyk_In.Shnse_date
                    T304_knisrhum_In.Zmshcho_mei = T312_ipnkztrhkngksyk_In.Zmshcho_mei
                    T304_knisrhum_In.Nozch_mei = T312_ipnkztrhkngksyk_In.Nozch_mei
                    ' The source field is Tel_no while the target is Nozch_tel_no.
                    T304_knisrhum_In.Nozch_tel_no = T312_ipnkztrhkngksyk_In.Tel_no
                    T304_knisrhum_In.Meish_kana = T312_ipnkztrhkngksyk_In.Meish_kana
                    T304_knisrhum_In.Meish_mei = T312_ipnkztrhkngksyk_In.Meish_mei

                    ' チェックリストも一緒に移行する
                    T304_knisrhum_In.Shme_kana = T312_ipnkztrhkngksyk_In.Shme_kana
                    T304_knisrhum_In.Shme_mei = T312_ipnkztrhkngksyk_In.Shme_mei
                    T304_knisrhum_In.Kri_tnto_mei = T312_ipnkztrhkngksyk_In.Kri_tnto_mei
                    T304_knisrhum_In.Knyu_kkn_mei = T312_ipnkztrhkngksyk_In.Knyu_kkn_mei
                    T304_knisrhum_In.Knyu_kkn_kbn = T312_ipnkztrhkngksyk_In.Knyu_kkn_kbn
                    T304_knisrhum_In.Knyu_kkn_stn_mei = T312_ipnkztrhkngksyk_In.Knyu_kkn_stn_mei
                    T304_knisrhum_In.Knyu_kkn_hstn_kbn = T312_ipnkztrhkngksyk_In.Knyu_kkn_hstn_kbn
                    T304_knisrhum_In.Knyu_kkn_ykn_mei = T312_ipnkztrhkngksyk_In.Knyu_kkn_ykn_mei
                    T304_knisrhum_In.Knyu_kkn_koza_no = T312_ipnkztrhkngksyk_In.Knyu_kkn_koza_no
                    T304_knisrhum_In.Knyu_kkn_ybnkyk_mei = T312_ipnkztrhkngksyk_In.Knyu_kkn_ybnkyk_mei
                    T304_knisrhum_In.Knyu_kkn_ychkn_no = T312_ipnkztrhkngksyk_In.Knyu_kkn_ychkn_no

                    ' Copying the source timestamp, rather than taking the current time, means a
                    ' repeat run finds equal dates; the strict less-than test then leaves T304
                    ' untouched.
                    T304_knisrhum_In.Sishksn_date = T312_ipnkztrhkngksyk_In.Sishksn_date
                    ' セットアップは"SYSTEM"で固定
                    T304_knisrhum_In.Sishksnusr_mei = "SYSTEM"

                    Dim T304knisrhumDLayer_InsertT304knisrhumIn As New T304knisrhumDLayer_InsertT304knisrhumIn
                    T304knisrhumDLayer_InsertT304knisrhumIn.T304_knisrhum = T304_knisrhum_In
                    T304knisrhumDLayer.InsertT304knisrhum(T304knisrhumDLayer_InsertT304knisrhumIn)
                End If

                ' These fields are cleared whether or not T304 was written above, so when T304 was
                ' kept their values remain only in the existing T304 row.
                T312_ipnkztrhkngksyk_In.Kzkkn_str_date = Nothing
                T312_ipnkztrhkngksyk_In.Kzkkn_end_date = Nothing
                T312_ipnkztrhkngksyk_In.Kjkkn_kzurag_kngk = Nothing
                T312_ipnkztrhkngksyk_In.Znnen_kzurag_kngk = Nothing
                T312_ipnkztrhkngksyk_In.Chkn_nfz_kngk = Nothing
                T312_ipnkztrhkngksyk_In.Chkn_nfjotwr_kngk = Nothing
                T312_ipnkztrhkngksyk_In.Gep_kjn_kbn = Nothing
                T312_ipnkztrhkngksyk_In.Nbh_kjn_kbn = Nothing
                T312_ipnkztrhkngksyk_In.Koj_snkkjn_kbn = Nothing
                T312_ipnkztrhkngksyk_In.Gnknshg_kaik_kbn = Nothing
                T312_ipnkztrhkngksyk_In.Snkjkksk_kbn = Nothing
                T312_ipnkztrhkngksyk_In.Shnse_date = Nothing
                T312_ipnkztrhkngksyk_In.Zmshcho_mei = Nothing
                T312_ipnkztrhkngksyk_In.Nozch_mei = Nothing
                T312_ipnkztrhkngksyk_In.Tel_no = Nothing
                T312_ipnkztrhkngksyk_In.Meish_kana = Nothing
                T312_ipnkztrhkngksyk_In.Meish_mei = Nothing

                T312_ipnkztrhkngksyk_In.Shme_kana = Nothing
                T312_ipnkztrhkngksyk_In.Shme_mei = Nothing
                T312_ipnkztrhkngksyk_In.Kri_tnto_mei = Nothing
                T312_ipnkztrhkngksyk_In.Knyu_kkn_mei = Nothing
                T312_ipnkztrhkngksyk_In.Knyu_kkn_kbn = Nothing
                T312_ipnkztrhkngksyk_In.Knyu_kkn_stn_mei = Nothing
                T312_ipnkztrhkngksyk_In.Knyu_kkn_hstn_kbn = Nothing
                T312_ipnkztrhkngksyk_In.Knyu_kkn_ykn_mei = Nothing
                T312_ipnkztrhkngksyk_In.Knyu_kkn_koza_no = Nothing
                T312_ipnkztrhkngksyk_In.Knyu_kkn_ybnkyk_mei = Nothing
                T312_ipnkztrhkngksyk_In.Knyu_kkn_ychkn_no = Nothing

                ' The T312 row is deleted and then inserted again from the edited object, the same
                ' delete-then-insert pattern used for T206.
                T312ipnkztrhkngksykDlayer.DeleteT312ipnkztrhkngksyk01()

                Dim T312ipnkztrhkngksykDlayer_InsertT312ipnkztrhkngksykIn As _
                    New T312ipnkztrhkngksykDlayer_InsertT312ipnkztrhkngksykIn
                T312ipnkztrhkngksykDlayer_InsertT312ipnkztrhkngksykIn.T312_ipnkztrhkngksyk = T312_ipnkztrhkngksyk_In
                T312ipnkztrhkngksykDlayer.InsertT312ipnkztrhkngksyk(T312ipnkztrhkngksykDlayer_InsertT312ipnkztrhkngksykIn)
            End If

            ' ■消費税申告書作成用

            ' T325_ksn1ipn_bsc
            ClearRecords("T325_ksn1ipn_bsc", conn)

            ' T326_ksn1ipn_syn
            ClearRecords("T326_ksn1ipn_syn", conn)

            ' T327_ksn1fdsn_bsc
            ClearRecords("T327_ksn1fdsn_bsc", conn)

            ' T328_ksn1fdsn_syn
            ClearRecords("T328_ksn1fdsn_syn", conn)

            ' T329_ksn1ngy_bsc
            ClearRecords("T329_ksn1ngy_bsc", conn)

            ' T330_ksn1ngy_syn
            ClearRecords("T330_ksn1ngy_syn", conn)

            ' T331_swk_info
            ClearRecords("T331_swk_info", conn)

            ' T020_sdfver
            T020sdfverDlayer = New T020sdfverDlayer("", tran)
            T020sdfverDLayer_InsertT020sdfverIn = New T020sdfverDLayer_InsertT020sdfverIn()
            T020_sdfverBean = New T020_sdfver

            ' Runs before the insert so the new row replaces whatever version rows this delete
            ' removes.
            T020sdfverDlayer.DeleteT020sdfver()

            ' バージョン X.X(バージョン依存)
            T020_sdfverBean.Sdf_ver = "2019"
            T020_sdfverBean.Sishksn_date = "2015/01/01 00:00:00"
            T020_sdfverBean.Sishksnusr_mei = "SYSTEM"
            T020sdfverDLayer_InsertT020sdfverIn.T020_sdfver = T020_sdfverBean
            T020sdfverDlayer.InsertT020sdfver(T020sdfverDLayer_InsertT020sdfverIn)

            ' Everything done on tran since BeginTransaction becomes permanent here, including the
            ' header update and the deletes and reinserts of T206, T304 and T312.
            tran.Commit()
            tran = Nothing

            DBConnection.CloseDB()

        Catch ex As BRAApplicationException
            ' ロールバックは呼び出し元で行う
            Throw ex

        Catch ex As Exception
            ' Any other exception is logged with its details, the transaction is rolled back if it
            ' was still open, and a system exception carrying only a message code and logFilePath
            ' is thrown to the caller.
            _logger.WriteErrorLog(sProcName, ex, "ZZM499E")
            If tran IsNot Nothing Then
                tran.Rollback()
            End If

            Throw New BRA.Common.Common.BRASystemException("MXM500E", logFilePath)
        Finally
            ' Runs on success and on every exception, so the connection is closed and the end log
            ' is written even after a rethrow.
            DBConnection.CloseDB()
            _logger.WriteInfoLog(sProcName, "MXM002W")
        End Try

    End Sub

#End Region
End Class
End Namespace
