' Upgrades a SQL Server Compact database one year step at a time, through three methods of the
' partial class ConvSdfMainF that all follow the same sequence. Each method logs its start, calls
' VersionUpCheck, and may run a DDL step before it opens the shared connection and begins a
' transaction. It then applies data changes through the table D-layer classes and raw SQL,
' rewrites the first T207, T302 and T305 rows with a flag set, and replaces the T020_sdfver row
' before it commits. The 2016 to 2017 step also takes an optional release timestamp that decides
' which code-master fixes it applies. Failures other than BRAApplicationException are logged, the
' open transaction is rolled back and MXM500E is raised, and CloseDB runs in the Finally block on
' every path.
Option Strict On
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer

Imports Cylelix.BRA.Common.Common.DBConnection
Imports System.Data.Linq.SqlClient
Imports BRCommon

Imports Cylelix.BRA.BRKSCommon.Common
Imports Cylelix.BRA.BRKSCommon.Flayer


Namespace Flayer
Partial Public Class ConvSdfMainF

#Region " コンバート処理 "
    ''' <summary>
    ''' 2015→2016年度の処理を行う
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConvKaikSdf2015to2016()

        ' The method name taken by reflection tags the start, end and error log entries, so each
        ' entry carries the name of the method that wrote it.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim cnn As SqlServerCe.SqlCeConnection
        Dim tran As SqlServerCe.SqlCeTransaction = Nothing

        Try
            ' MXM001W is paired with MXM002W, which the Finally block writes, so both entries
            ' appear even when the method fails.
            _logger.WriteInfoLog(methodName, "MXM001W", Nothing)   'メソッド開始情報ログ

            'バージョンアップチェック
            VersionUpCheck(methodName, 99) '2016 暫定対策
            ' The DDL step runs only when this check returns True, and it runs before the
            ' connection and transaction below are opened, so any schema change it makes is not
            ' covered by the rollback in the Catch block.
            If (Me.Taihiテーブルレイアウト変更前SdfFile("VersionUpTmp2016") = True) Then
                ExecDDL2015toNewest()
            End If

            ' cnn carries the raw SQL statements sent through execSQL, and tran is handed to each
            ' D-layer constructor so that their reads and writes share this transaction.
            cnn = DBConnection.GetConnection
            tran = DBConnection.BeginTransaction

            '2016 T000_khnjhの更新データセット
            Dim t000KhnjhDlayer As New T000khnjhDLayer(, tran)
            ' EditT000コンバート後更新データ builds the replacement T000_khnjh bean using the same D-layer,
            ' and the update below writes that bean back.
            Dim t000KhnjhBean As T000_khnjh = Me.EditT000コンバート後更新データ(t000KhnjhDlayer)
            Dim t000KhnjhDlayer_UpdateIn As New T000khnjhDLayer_UpdateT000khnjhIn
            t000KhnjhDlayer_UpdateIn.T000_khnjh = t000KhnjhBean
            t000KhnjhDlayer.UpdateT000khnjh(t000KhnjhDlayer_UpdateIn)

            '2015年度コードマスタの「消費税区分」をすべて削除
            execSQL("delete from T006_cd where code_kbn = '002'", cnn)

            '税区分制御に8%分を登録
            execSQL("INSERT INTO T014_zeikubun_seigyo(zeiritsu_kubun, zeiritsu_name, zeikubun_code_range_from, zeikubun_code_range_to, tekiyo_umu, saishukoshin_date, saishukoshin_user)VALUES (8, '8%分', 81, 87, 'true', GETDATE(), 'SYSTEM');", cnn)

            '実運用に従い一時的にIF_TABELにコードマスタをいれる
            Dim keepIfCdTbl As Object = Nothing
            ' The earlier session value is kept so the Finally block below can put it back after
            ' the code list has been swapped in for the loop.
            keepIfCdTbl = BRASession.GetAttribute("KSC.IF_CDTBL")
            Try
                Dim cdDataLayer_SelectcdIn As New T006cdDLayer(, tran)
                ' The code list read here goes through tran, so it reflects the delete and insert
                ' above only if execSQL runs on the same connection and transaction.
                Dim cdDataLayer_SelectcdOut = cdDataLayer_SelectcdIn.SelectT006cd01List
                Dim cdList = cdDataLayer_SelectcdOut.T006_cdlist
                BRASession.SetAttribute("KSC.IF_CDTBL", cdList)

                Dim T114gnkssnDLayer As New T114gnkssnDlayer(, tran)
                Dim t114gnkssnDlayer_SelectT114gnkssn01LiIstOut As T114gnkssnDlayer_SelectT114gnkssn01ListOut = T114gnkssnDLayer.SelectT114gnkssn01List
                For Each t114_gnkssnDBean As T114_gnkssn In t114gnkssnDlayer_SelectT114gnkssn01LiIstOut.T114_gnkssnlist
                    ' Each asset row is re-evaluated and written back one at a time. When the list
                    ' is empty, no rows change, but the session key is still restored.
                    t114_gnkssnDBean.Kaitei_shutoku_nyuryoku_flag = KessanCommonFLayer.Is改定償却率適用資産(t114_gnkssnDBean)
                    Dim t114gnkssnDlayer_UpdateT114gnkssnIn As New T114gnkssnDLayer_UpdateT114gnkssnIn With {
                        .T114_gnkssn = t114_gnkssnDBean
                        }
                    T114gnkssnDLayer.UpdateT114gnkssn(t114gnkssnDlayer_UpdateT114gnkssnIn)
                Next
                ' This removal happens only when the loop succeeds, and the Finally block then
                ' sets or removes the same key a second time.
                BRASession.RemoveAttribute("KSC.IF_CDTBL")
            Finally
                ' Only a non-Nothing earlier value is restored. When none existed, the key is
                ' removed, whether the loop succeeded or not.
                If Not keepIfCdTbl Is Nothing Then
                    BRASession.SetAttribute("KSC.IF_CDTBL", keepIfCdTbl)
                Else
                    BRASession.RemoveAttribute("KSC.IF_CDTBL")
                End If
            End Try

            '決算変更情報レイアウト2015変更を行う
            Dim t206snkb42Dlayer As New T206snkb42DLayer(, tran)
            Dim t206snkb42Dlayer_SelectT206snkb4201ListOut As T206snkb42DLayer_SelectT206snkb4201ListOut
            t206snkb42Dlayer_SelectT206snkb4201ListOut = t206snkb42Dlayer.SelectT206snkb4201List
            ' When the select returns no rows, the T206 layout step is skipped entirely. Otherwise
            ' only the first row is kept and rewritten.
            If t206snkb42Dlayer_SelectT206snkb4201ListOut.T206_snkb42list.Count > 0 Then
                Dim t206snkb42 As T206_snkb42 = t206snkb42Dlayer_SelectT206snkb4201ListOut.T206_snkb42list(0)

                ' The row is taken into memory before the delete, so the values read earlier can
                ' be re-inserted afterwards with Krks_5nen_yy replaced.
                t206snkb42Dlayer.DeleteT206snkb4201()
                ' The year passed to EditNengo2 is five less than Kaik_nend. For example, a
                ' Kaik_nend of 2016 passes "2011".
                Dim warekiyear As String = Nichijou.Common.EditDate.EditNengo2(CStr(t206snkb42.Kaik_nend - 5))
                t206snkb42.Krks_5nen_yy = warekiyear
                Dim t206snkb42Dlayer_InsertT206snkb42In As New T206snkb42DLayer_InsertT206snkb42In With {
                    .T206_snkb42 = t206snkb42
                    }
                t206snkb42Dlayer.InsertT206snkb42(t206snkb42Dlayer_InsertT206snkb42In)
            End If


            '振替処理消滅対応（前受処理）
            Dim t207_snkknr As T207_snkknr = Nothing
            Dim t207snkknrDlayer_UpdateT207snkknrIn As T207snkknrDlayer_UpdateT207snkknrIn = Nothing
            Dim t207snkknrDLayer As T207snkknrDLayer = Nothing
            Dim t207snkknrDLayer_SelectT207snkknr01ListOut As T207snkknrDLayer_SelectT207snkknr01ListOut = Nothing
            t207snkknrDlayer_UpdateT207snkknrIn = New T207snkknrDlayer_UpdateT207snkknrIn
            t207snkknrDLayer_SelectT207snkknr01ListOut = New T207snkknrDLayer_SelectT207snkknr01ListOut
            t207_snkknr = New T207_snkknr
            t207snkknrDLayer = New T207snkknrDLayer(, tran)
            t207snkknrDLayer_SelectT207snkknr01ListOut = t207snkknrDLayer.SelectT207snkknr01List

            ' Only the first T207 row has Krks_flg set. It is updated in place, whereas T302 and
            ' T305 below are deleted and then re-inserted.
            If t207snkknrDLayer_SelectT207snkknr01ListOut.T207_snkknrlist.Count > 0 Then
                t207_snkknr = t207snkknrDLayer_SelectT207snkknr01ListOut.T207_snkknrlist(0)
                t207_snkknr.Krks_flg = True
                t207snkknrDlayer_UpdateT207snkknrIn.T207_snkknr = t207_snkknr
                t207snkknrDLayer.UpdateT207snkknr(t207snkknrDlayer_UpdateT207snkknrIn)
            End If

            '振替処理消滅対応（繰越処理）
            Dim t302_knisnk As T302_knisnk = Nothing
            Dim t302knisnkDLayer As T302knisnkDLayer = Nothing
            Dim t302knisnkDlayer_InsertT302knisnkIn As T302knisnkDLayer_InsertT302knisnkIn = Nothing
            t302knisnkDLayer = New T302knisnkDLayer(, tran)
            t302_knisnk = New T302_knisnk
            Dim t302knisnkDlayer_SelectT302knisnk01ListOut As New T302knisnkDLayer_SelectT302knisnk01ListOut
            t302knisnkDlayer_InsertT302knisnkIn = New T302knisnkDLayer_InsertT302knisnkIn
            t302knisnkDlayer_SelectT302knisnk01ListOut = t302knisnkDLayer.SelectT302knisnk01List

            ' The delete comes before the insert so the same key values can be inserted again with
            ' Krksg_shkai_flg set to True. No rows are touched when the list is empty.
            If t302knisnkDlayer_SelectT302knisnk01ListOut.T302_knisnklist.Count > 0 Then
                t302_knisnk = t302knisnkDlayer_SelectT302knisnk01ListOut.T302_knisnklist(0)
                t302knisnkDLayer.DeleteT302knisnk01()

                t302_knisnk.Krksg_shkai_flg = True
                t302knisnkDlayer_InsertT302knisnkIn.T302_knisnk = t302_knisnk
                t302knisnkDLayer.InsertT302knisnk(t302knisnkDlayer_InsertT302knisnkIn)
            End If

            '振替処理消滅対応（当初申告処理）
            Dim t305_ipnsnk As T305_ipnsnk = Nothing
            Dim t305ipnsnkDlayer As T305ipnsnkDlayer = Nothing
            Dim t305ipnsnkDlayer_InsertT305ipnsnkIn As T305ipnsnkDlayer_InsertT305ipnsnkIn = Nothing
            t305ipnsnkDlayer = New T305ipnsnkDlayer(, tran)
            t305_ipnsnk = New T305_ipnsnk
            Dim t305ipnsnkDlayer_SelectT305ipnsnk01ListOut As New T305ipnsnkDlayer_SelectT305ipnsnk01ListOut
            t305ipnsnkDlayer_InsertT305ipnsnkIn = New T305ipnsnkDlayer_InsertT305ipnsnkIn
            t305ipnsnkDlayer_SelectT305ipnsnk01ListOut = t305ipnsnkDlayer.SelectT305ipnsnk01List

            ' This follows the same pattern as T302: the first row is kept, the table is cleared
            ' through DeleteT305ipnsnk01, and the row is re-inserted with its flag set.
            If t305ipnsnkDlayer_SelectT305ipnsnk01ListOut.T305_ipnsnklist.Count > 0 Then
                t305_ipnsnk = t305ipnsnkDlayer_SelectT305ipnsnk01ListOut.T305_ipnsnklist(0)
                t305ipnsnkDlayer.DeleteT305ipnsnk01()

                t305_ipnsnk.Krksg_shkai_flg = True
                t305ipnsnkDlayer_InsertT305ipnsnkIn.T305_ipnsnk = t305_ipnsnk
                t305ipnsnkDlayer.InsertT305ipnsnk(t305ipnsnkDlayer_InsertT305ipnsnkIn)
            End If

            'SDFバージョン切り替え
            Dim t020_sdfver As T020_sdfver = Nothing
            Dim t020sdfverDlayer As T020sdfverDlayer = Nothing
            Dim t020sdfverDLayer_InsertT020sdfverIn As T020sdfverDLayer_InsertT020sdfverIn = Nothing
            t020sdfverDlayer = New T020sdfverDlayer(, tran)
            t020sdfverDLayer_InsertT020sdfverIn = New T020sdfverDLayer_InsertT020sdfverIn
            t020_sdfver = New T020_sdfver
            ' The old version row is deleted before one new row is inserted, and both happen
            ' inside tran, so a failure before the commit leaves the previous version row in
            ' place.
            t020sdfverDlayer.DeleteT020sdfver()
            t020_sdfver.Sdf_ver = "2019"
            ' Sishksn_date gets a fixed timestamp in this step, whereas the 2016 to 2017 step
            ' stores the release constant instead.
            t020_sdfver.Sishksn_date = CDate("2016/01/01 00:00:00")
            t020_sdfver.Sishksnusr_mei = "SYSTEM"
            t020sdfverDLayer_InsertT020sdfverIn.T020_sdfver = t020_sdfver
            t020sdfverDlayer.InsertT020sdfver(t020sdfverDLayer_InsertT020sdfverIn)
            ' After the commit, tran is set to Nothing so that if CloseDB throws, the Catch block
            ' does not try to roll back a transaction that has already been committed. CloseDB
            ' also runs again in Finally.
            tran.Commit()
            tran = Nothing
            DBConnection.CloseDB()

        Catch ex As BRAApplicationException
            ' An application exception passes up unchanged, with no error log and no rollback in
            ' this method.
            Throw
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' The empty Then branch means a rollback happens only when a transaction was begun and
            ' has not yet been committed.
            If tran Is Nothing Then
            Else
                tran.Rollback()
            End If
            ' Every unexpected error is replaced by MXM500E, and logFilePath is passed along with
            ' it. The original exception is kept only in the error log written above.
            Throw New BRASystemException("MXM500E", logFilePath)
        Finally
            DBConnection.CloseDB()
            _logger.WriteInfoLog(methodName, "MXM002W", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' コンバート：2016年度
    ''' </summary>
    ''' <remarks>２０１６年度用のコンバート処理</remarks>
    Public Sub ConvKaikSdf2016to2017(Optional ByVal arg期中リリースバージョン日時 As DateTime? = Nothing)

        ' arg期中リリースバージョン日時 controls three branches below. With no value, every code-master and
        ' T301 fix runs. A value earlier than 期中リリースバージョン_20161109 applies only the code_kbn 428
        ' renames, and a later value skips all three.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim cnn As SqlServerCe.SqlCeConnection
        Dim tran As SqlServerCe.SqlCeTransaction = Nothing

        Try
            _logger.WriteInfoLog(methodName, "MXM001W", Nothing)   'メソッド開始情報ログ

            'バージョンアップチェック
            VersionUpCheck(methodName, 99) '2016 暫定対策
            If (Me.Taihiテーブルレイアウト変更前SdfFile("VersionUpTmp2017") = True) Then
                ' The release timestamp is passed to the DDL step as well, so the schema work can
                ' follow the same branching as the data fixes.
                ExecDDL2016toNewest(arg期中リリースバージョン日時)
            End If


            cnn = DBConnection.GetConnection
            tran = DBConnection.BeginTransaction


            '2016 T000_khnjhの更新データセット
            Dim t000KhnjhDlayer As New T000khnjhDLayer(, tran)
            ' This rebuilds T000_khnjh in the same way as the 2015 to 2016 step, inside this
            ' method's transaction.
            Dim t000KhnjhBean As T000_khnjh = Me.EditT000コンバート後更新データ(t000KhnjhDlayer)

            Dim t000KhnjhDlayer_UpdateIn As New T000khnjhDLayer_UpdateT000khnjhIn
            t000KhnjhDlayer_UpdateIn.T000_khnjh = t000KhnjhBean
            t000KhnjhDlayer.UpdateT000khnjh(t000KhnjhDlayer_UpdateIn)


            ' 期中リリース版が適用されていない場合
            If Not arg期中リリースバージョン日時.HasValue Then

                '２０１７年度の５種事業で入力事業区分が5と9だった場合、マスタを修正する。この時に再インポートしたマスタではコードが異なっているからだ。
                execSQL("update T006_cd set in_cd = '90', hj_jun_no = '7' where code_kbn = '415' and in_cd = '5'", cnn)
                ' The order matters: in_cd 5 becomes 90 above, and 9 becomes 91 here, before the
                ' new row with in_cd '5' is inserted. If the insert ran first, the first update
                ' would rename the new row as well.
                execSQL("update T006_cd set in_cd = '91', hj_jun_no = '8' where code_kbn = '415' and in_cd = '9'", cnn)

                '２０１７年の１２月に施行となる６種事業をマスタに追加する、理由は上に同じ
                execSQL("insert into T006_cd(code_kbn,out_cd,in_cd,hj_jun_no,code_mei) values ('415', '第６種事業', '5', '6', '第６種事業')", cnn)

            End If

            ' OrElse short-circuits, so with no value the nullable comparison is never evaluated
            ' and the condition is True. With a value, for example one day before the constant,
            ' the comparison is True and the renames run.
            If Not arg期中リリースバージョン日時.HasValue OrElse arg期中リリースバージョン日時 < 期中リリースバージョン_20161109 Then

                '２０１６年度を開催した時点で２０１６年とは以下のマスタを除いてによく似る期中リリース版が存在した（おそらく１０月のリリース_20161017_001かそれより後)
                execSQL("update T006_cd set out_cd = '一般株式等', code_mei = '一般株式等' where code_kbn = '428' and in_cd = '1'", cnn)
                ' Both code_kbn 428 rows get matching out_cd and code_mei values. Running this
                ' again leaves them unchanged.
                execSQL("update T006_cd set out_cd = '上場株式等', code_mei = '上場株式等' where code_kbn = '428' and in_cd = '2'", cnn)

            End If


            ' A separate BRADataContext is built on the shared connection. FixT114減価償却資産Of均等償却
            ' queues its changes there, and SubmitChanges writes them before the D-layer work
            ' below runs.
            Using applicationDataContext As New BRADataContext(DBConnection.GetConnection) 'DBCX
                FixT114減価償却資産Of均等償却(applicationDataContext, "") 'DBCX DBコンテキストを渡す
                applicationDataContext.SubmitChanges() 'DBCX
            End Using 'DBCX


            '振替処理消滅対応（前受処理）
            Dim t207_snkknr As T207_snkknr = Nothing
            Dim t207snkknrDlayer_UpdateT207snkknrIn As T207snkknrDlayer_UpdateT207snkknrIn = Nothing
            Dim t207snkknrDLayer As T207snkknrDLayer = Nothing
            Dim t207snkknrDLayer_SelectT207snkknr01ListOut As T207snkknrDLayer_SelectT207snkknr01ListOut = Nothing
            t207snkknrDlayer_UpdateT207snkknrIn = New T207snkknrDlayer_UpdateT207snkknrIn
            t207snkknrDLayer_SelectT207snkknr01ListOut = New T207snkknrDLayer_SelectT207snkknr01ListOut
            t207_snkknr = New T207_snkknr
            t207snkknrDLayer = New T207snkknrDLayer(, tran)
            t207snkknrDLayer_SelectT207snkknr01ListOut = t207snkknrDLayer.SelectT207snkknr01List

            ' As in the other steps, only the first T207 row gets Krks_flg set, and nothing
            ' happens when the list is empty.
            If t207snkknrDLayer_SelectT207snkknr01ListOut.T207_snkknrlist.Count > 0 Then
                t207_snkknr = t207snkknrDLayer_SelectT207snkknr01ListOut.T207_snkknrlist(0)
                t207_snkknr.Krks_flg = True
                t207snkknrDlayer_UpdateT207snkknrIn.T207_snkknr = t207_snkknr
                t207snkknrDLayer.UpdateT207snkknr(t207snkknrDlayer_UpdateT207snkknrIn)
            End If

            ' The T301 fix is tied to the same condition as the code_kbn 415 remapping above, so
            ' rows and master codes change together, 5 to 90 and 9 to 91.
            If Not arg期中リリースバージョン日時.HasValue Then
                Dim t301knijgysbtDLayer = New T301knijgysbtDLayer(, tran)
                Dim t301knijgysbtDlayer_SelectT301knijgysbt01ListOut = t301knijgysbtDLayer.SelectT301knijgysbt01List
                Dim t301knijgysbtDLayerList As List(Of T301_knijgysbt) = t301knijgysbtDlayer_SelectT301knijgysbt01ListOut.T301_knijgysbtlist
                ' More than one T301 row is not accepted and raises MXM500E before anything is
                ' written. With zero rows the fix is skipped.
                If t301knijgysbtDLayerList.Count > 1 Then Throw New BRASystemException("MXM500E", logFilePath)
                If t301knijgysbtDLayerList.Count = 1 Then
                    Dim t301knijgysbt As T301_knijgysbt = t301knijgysbtDLayerList(0)
                    With t301knijgysbt
                        ' Each tuple pairs a field's current value with a setter lambda. Because
                        ' the lambdas sit inside the With block, they write back to t301knijgysbt.
                        ' The values are captured when the array is built, so a setter call does
                        ' not affect the values read later.
                        Dim bug用配列 = New Tuple(Of Byte, System.Action(Of Byte))() {
                            New Tuple(Of Byte, Action(Of Byte))(.Kz1_jgy_kbn, Sub(b) .Kz1_jgy_kbn = b),
                            New Tuple(Of Byte, Action(Of Byte))(.Kz2_jgy_kbn, Sub(b) .Kz2_jgy_kbn = b),
                            New Tuple(Of Byte, Action(Of Byte))(.Kz3_jgy_kbn, Sub(b) .Kz3_jgy_kbn = b),
                            New Tuple(Of Byte, Action(Of Byte))(.Kz4_jgy_kbn, Sub(b) .Kz4_jgy_kbn = b),
                            New Tuple(Of Byte, Action(Of Byte))(.Kz5_jgy_kbn, Sub(b) .Kz5_jgy_kbn = b)
                        }
                        '事業区分が5または9だった場合変更する。
                        For Each e In bug用配列
                            ' Only the codes 5 and 9 are remapped. For example, Kz1 = 5, Kz3 = 9
                            ' and Kz2 = 3 become 90, 91 and 3.
                            Dim cd = e.Item1

                            ' The name of this local is used as it stands. It holds the setter for
                            ' the field currently being checked.
                            Dim このバグが表れる雑収入を処理するだけ = e.Item2

                            If cd = 5 Then '改修前の第5種事業をコード区分５から９０に変更する
                                このバグが表れる雑収入を処理するだけ(90)
                            ElseIf cd = 9 Then '改修前の第9種事業をコード区分９から９１に変更する
                                このバグが表れる雑収入を処理するだけ(91)
                            End If
                        Next
                        ' The row is written back once after all five fields are checked, even
                        ' when none of them was 5 or 9.
                        Dim t301knijgysbtDlayer_UpdateT301knijgysbtIn = New T301knijgysbtDLayer_UpdateT301knijgysbtIn
                        t301knijgysbtDlayer_UpdateT301knijgysbtIn.T301_knijgysbt = t301knijgysbt
                        t301knijgysbtDLayer.UpdateT301knijgysbt(t301knijgysbtDlayer_UpdateT301knijgysbtIn)
                    End With
                End If
            End If

            '振替処理消滅対応（繰越処理）
            Dim t302_knisnk As T302_knisnk = Nothing
            Dim t302knisnkDLayer As T302knisnkDLayer = Nothing
            Dim t302knisnkDlayer_InsertT302knisnkIn As T302knisnkDLayer_InsertT302knisnkIn = Nothing
            t302knisnkDLayer = New T302knisnkDLayer(, tran)
            t302_knisnk = New T302_knisnk
            Dim t302knisnkDlayer_SelectT302knisnk01ListOut As New T302knisnkDLayer_SelectT302knisnk01ListOut
            t302knisnkDlayer_InsertT302knisnkIn = New T302knisnkDLayer_InsertT302knisnkIn
            t302knisnkDlayer_SelectT302knisnk01ListOut = t302knisnkDLayer.SelectT302knisnk01List

            ' This is the same delete and re-insert of the first T302 row as in the 2015 to 2016
            ' step.
            If t302knisnkDlayer_SelectT302knisnk01ListOut.T302_knisnklist.Count > 0 Then
                t302_knisnk = t302knisnkDlayer_SelectT302knisnk01ListOut.T302_knisnklist(0)
                t302knisnkDLayer.DeleteT302knisnk01()

                t302_knisnk.Krksg_shkai_flg = True
                t302knisnkDlayer_InsertT302knisnkIn.T302_knisnk = t302_knisnk
                t302knisnkDLayer.InsertT302knisnk(t302knisnkDlayer_InsertT302knisnkIn)
            End If

            '振替処理消滅対応（当初申告処理）
            Dim t305_ipnsnk As T305_ipnsnk = Nothing
            Dim t305ipnsnkDlayer As T305ipnsnkDlayer = Nothing
            Dim t305ipnsnkDlayer_InsertT305ipnsnkIn As T305ipnsnkDlayer_InsertT305ipnsnkIn = Nothing
            t305ipnsnkDlayer = New T305ipnsnkDlayer(, tran)
            t305_ipnsnk = New T305_ipnsnk
            Dim t305ipnsnkDlayer_SelectT305ipnsnk01ListOut As New T305ipnsnkDlayer_SelectT305ipnsnk01ListOut
            t305ipnsnkDlayer_InsertT305ipnsnkIn = New T305ipnsnkDlayer_InsertT305ipnsnkIn
            t305ipnsnkDlayer_SelectT305ipnsnk01ListOut = t305ipnsnkDlayer.SelectT305ipnsnk01List

            ' This is the same delete and re-insert of the first T305 row, with Krksg_shkai_flg
            ' set to True.
            If t305ipnsnkDlayer_SelectT305ipnsnk01ListOut.T305_ipnsnklist.Count > 0 Then
                t305_ipnsnk = t305ipnsnkDlayer_SelectT305ipnsnk01ListOut.T305_ipnsnklist(0)
                t305ipnsnkDlayer.DeleteT305ipnsnk01()

                t305_ipnsnk.Krksg_shkai_flg = True
                t305ipnsnkDlayer_InsertT305ipnsnkIn.T305_ipnsnk = t305_ipnsnk
                t305ipnsnkDlayer.InsertT305ipnsnk(t305ipnsnkDlayer_InsertT305ipnsnkIn)
            End If

            'SDFバージョン切り替え
            Dim t020_sdfver As T020_sdfver = Nothing
            Dim t020sdfverDlayer As T020sdfverDlayer = Nothing
            Dim t020sdfverDLayer_InsertT020sdfverIn As T020sdfverDLayer_InsertT020sdfverIn = Nothing
            t020sdfverDlayer = New T020sdfverDlayer(, tran)
            t020sdfverDLayer_InsertT020sdfverIn = New T020sdfverDLayer_InsertT020sdfverIn
            t020_sdfver = New T020_sdfver
            t020sdfverDlayer.DeleteT020sdfver()
            t020_sdfver.Sdf_ver = "2019"
            ' The stored date is the same constant that the branch above compares against, whether
            ' or not an argument was passed.
            t020_sdfver.Sishksn_date = 期中リリースバージョン_20161109
            t020_sdfver.Sishksnusr_mei = "SYSTEM"
            t020sdfverDLayer_InsertT020sdfverIn.T020_sdfver = t020_sdfver
            t020sdfverDlayer.InsertT020sdfver(t020sdfverDLayer_InsertT020sdfverIn)

            ' Both the D-layer writes and the version row are committed here. The changes sent
            ' through execSQL and the data context join tran only if they use the same connection
            ' transaction.
            tran.Commit()
            tran = Nothing
            DBConnection.CloseDB()

        Catch ex As BRAApplicationException
            ' Application exceptions pass up without logging or rollback, the same as in the other
            ' steps.
            Throw
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            If tran Is Nothing Then
            Else
                tran.Rollback()
            End If
            ' Any other failure is logged under ZZM499E, rolled back when tran is still open, and
            ' reported as MXM500E.
            Throw New BRASystemException("MXM500E", logFilePath)
        Finally
            DBConnection.CloseDB()
            _logger.WriteInfoLog(methodName, "MXM002W", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 2017を2018へコンバート
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConvKaikSdf2017to2018()
        ' This step has no raw SQL, session swap or master fixes. It only runs the DDL check and
        ' then performs the T000, T207, T302, T305 and T020 steps shared with the earlier methods.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim cnn As SqlServerCe.SqlCeConnection
        Dim tran As SqlServerCe.SqlCeTransaction = Nothing

        Try
            _logger.WriteInfoLog(methodName, "MXM001W", Nothing)   'メソッド開始情報ログ

            'バージョンアップチェック
            VersionUpCheck(methodName, 99) '2016 暫定対策
            ' The VersionUpTmp2018 check decides whether ExecDDL2017toNewest runs, and that
            ' happens before any transaction is opened.
            If (Me.Taihiテーブルレイアウト変更前SdfFile("VersionUpTmp2018") = True) Then
                ExecDDL2017toNewest()
            End If

            cnn = DBConnection.GetConnection
            tran = DBConnection.BeginTransaction

            '2017 T000_khnjhの更新データセット
            Dim t000KhnjhDlayer As New T000khnjhDLayer(, tran)
            ' The T000_khnjh rebuild is the same call as in the earlier steps, here bound to this
            ' method's transaction.
            Dim t000KhnjhBean As T000_khnjh = Me.EditT000コンバート後更新データ(t000KhnjhDlayer)

            Dim t000KhnjhDlayer_UpdateIn As New T000khnjhDLayer_UpdateT000khnjhIn
            t000KhnjhDlayer_UpdateIn.T000_khnjh = t000KhnjhBean
            t000KhnjhDlayer.UpdateT000khnjh(t000KhnjhDlayer_UpdateIn)


            '振替処理消滅対応（前受処理）
            Dim t207_snkknr As T207_snkknr = Nothing
            Dim t207snkknrDlayer_UpdateT207snkknrIn As T207snkknrDlayer_UpdateT207snkknrIn = Nothing
            Dim t207snkknrDLayer As T207snkknrDLayer = Nothing
            Dim t207snkknrDLayer_SelectT207snkknr01ListOut As T207snkknrDLayer_SelectT207snkknr01ListOut = Nothing
            t207snkknrDlayer_UpdateT207snkknrIn = New T207snkknrDlayer_UpdateT207snkknrIn
            t207snkknrDLayer_SelectT207snkknr01ListOut = New T207snkknrDLayer_SelectT207snkknr01ListOut
            t207_snkknr = New T207_snkknr
            t207snkknrDLayer = New T207snkknrDLayer(, tran)
            t207snkknrDLayer_SelectT207snkknr01ListOut = t207snkknrDLayer.SelectT207snkknr01List

            ' Only the first T207 row is updated with Krks_flg set to True. An empty result
            ' changes nothing.
            If t207snkknrDLayer_SelectT207snkknr01ListOut.T207_snkknrlist.Count > 0 Then
                t207_snkknr = t207snkknrDLayer_SelectT207snkknr01ListOut.T207_snkknrlist(0)
                t207_snkknr.Krks_flg = True
                t207snkknrDlayer_UpdateT207snkknrIn.T207_snkknr = t207_snkknr
                t207snkknrDLayer.UpdateT207snkknr(t207snkknrDlayer_UpdateT207snkknrIn)
            End If

            '振替処理消滅対応（繰越処理）
            Dim t302_knisnk As T302_knisnk = Nothing
            Dim t302knisnkDLayer As T302knisnkDLayer = Nothing
            Dim t302knisnkDlayer_InsertT302knisnkIn As T302knisnkDLayer_InsertT302knisnkIn = Nothing
            t302knisnkDLayer = New T302knisnkDLayer(, tran)
            t302_knisnk = New T302_knisnk
            Dim t302knisnkDlayer_SelectT302knisnk01ListOut As New T302knisnkDLayer_SelectT302knisnk01ListOut
            t302knisnkDlayer_InsertT302knisnkIn = New T302knisnkDLayer_InsertT302knisnkIn
            t302knisnkDlayer_SelectT302knisnk01ListOut = t302knisnkDLayer.SelectT302knisnk01List

            ' The first T302 row is removed and then re-inserted with Krksg_shkai_flg set to True.
            If t302knisnkDlayer_SelectT302knisnk01ListOut.T302_knisnklist.Count > 0 Then
                t302_knisnk = t302knisnkDlayer_SelectT302knisnk01ListOut.T302_knisnklist(0)
                t302knisnkDLayer.DeleteT302knisnk01()

                t302_knisnk.Krksg_shkai_flg = True
                t302knisnkDlayer_InsertT302knisnkIn.T302_knisnk = t302_knisnk
                t302knisnkDLayer.InsertT302knisnk(t302knisnkDlayer_InsertT302knisnkIn)
            End If

            '振替処理消滅対応（当初申告処理）
            Dim t305_ipnsnk As T305_ipnsnk = Nothing
            Dim t305ipnsnkDlayer As T305ipnsnkDlayer = Nothing
            Dim t305ipnsnkDlayer_InsertT305ipnsnkIn As T305ipnsnkDlayer_InsertT305ipnsnkIn = Nothing
            t305ipnsnkDlayer = New T305ipnsnkDlayer(, tran)
            t305_ipnsnk = New T305_ipnsnk
            Dim t305ipnsnkDlayer_SelectT305ipnsnk01ListOut As New T305ipnsnkDlayer_SelectT305ipnsnk01ListOut
            t305ipnsnkDlayer_InsertT305ipnsnkIn = New T305ipnsnkDlayer_InsertT305ipnsnkIn
            t305ipnsnkDlayer_SelectT305ipnsnk01ListOut = t305ipnsnkDlayer.SelectT305ipnsnk01List

            ' The first T305 row gets the same delete and re-insert treatment.
            If t305ipnsnkDlayer_SelectT305ipnsnk01ListOut.T305_ipnsnklist.Count > 0 Then
                t305_ipnsnk = t305ipnsnkDlayer_SelectT305ipnsnk01ListOut.T305_ipnsnklist(0)
                t305ipnsnkDlayer.DeleteT305ipnsnk01()

                t305_ipnsnk.Krksg_shkai_flg = True
                t305ipnsnkDlayer_InsertT305ipnsnkIn.T305_ipnsnk = t305_ipnsnk
                t305ipnsnkDlayer.InsertT305ipnsnk(t305ipnsnkDlayer_InsertT305ipnsnkIn)
            End If

            'SDFバージョン切り替え
            Dim t020_sdfver As T020_sdfver = Nothing
            Dim t020sdfverDlayer As T020sdfverDlayer = Nothing
            Dim t020sdfverDLayer_InsertT020sdfverIn As T020sdfverDLayer_InsertT020sdfverIn = Nothing
            t020sdfverDlayer = New T020sdfverDlayer(, tran)
            t020sdfverDLayer_InsertT020sdfverIn = New T020sdfverDLayer_InsertT020sdfverIn
            t020_sdfver = New T020_sdfver
            ' The version row is replaced with a fixed Sdf_ver and a fixed timestamp, and both are
            ' committed together with the rows above.
            t020sdfverDlayer.DeleteT020sdfver()
            t020_sdfver.Sdf_ver = "2019"
            t020_sdfver.Sishksn_date = CDate("2018/01/01 00:00:00")
            t020_sdfver.Sishksnusr_mei = "SYSTEM"
            t020sdfverDLayer_InsertT020sdfverIn.T020_sdfver = t020_sdfver
            t020sdfverDlayer.InsertT020sdfver(t020sdfverDLayer_InsertT020sdfverIn)

            ' tran is set to Nothing right after the commit so that a failure in CloseDB does not
            ' cause a rollback of committed work. Finally calls CloseDB a second time.
            tran.Commit()
            tran = Nothing
            DBConnection.CloseDB()

        Catch ex As BRAApplicationException
            Throw
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' A rollback happens only while the transaction is still open, which means from
            ' BeginTransaction until the commit.
            If tran Is Nothing Then
            Else
                tran.Rollback()
            End If
            Throw New BRASystemException("MXM500E", logFilePath)
        Finally
            DBConnection.CloseDB()
            ' The end entry pairs with MXM001W and is written on success, on an application
            ' exception and on a system failure alike.
            _logger.WriteInfoLog(methodName, "MXM002W", Nothing)
        End Try
    End Sub

#End Region

End Class
End Namespace
