' Business operations for the AA01 screen, which read and write the local SQL Server Compact
' database. Most of the work goes through per-table data-layer classes, and the tax-control tables
' go through BRADataContext. Nearly every write method follows one sequence: log the start, open a
' transaction from DBConnection, pass a bean to a data-layer call bound to that transaction,
' commit, and on a BRASystemException roll back and rethrow, with the end log written in Finally.
' UpdateZeikbn maps ZeikubunIDBaseNumber values to the byte codes 5, 8, 10 and 18 stored in T014,
' and GetAvailable消費税率FromT014税区分制御 maps them back the same way. ChangeKengyo runs many table
' deletions under a single transaction, so the reset happens completely or not at all.
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Nichijou.Common


Namespace Flayer
    Partial Public Class AA01FLayer

        ''' <summary>
        ''' ログ出力オブジェクト
        ''' </summary>
        ''' <remarks></remarks>
        Private _logger As BRALogger

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            '呼び出し元のクラス名でログのインスタンスを生成する
            _logger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
        End Sub

        ''' <summary>
        ''' 取引先テーブルにレコードをインサートする。
        ''' </summary>
        ''' <param name="Tblidx">取引先テーブル格納用クラス</param>
        ''' <remarks></remarks>
        Public Sub InsertIdx(ByVal Tblidx As T500_idx)
            '処理名の取得
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            'トランザクションの設定
            Dim tra As SqlCeTransaction = Nothing


            ' The Try covers the whole unit of work, so the METHOD_END log in Finally is written
            ' whether the insert commits or throws.
            Try
                'ログ出力[開始ログ]
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)
                'システム年度の取得(実行年度)
                Dim daikSystemNen As Date = DateTime.Now
                'DBコネクション、トランザクション開始
                tra = DBConnection.BeginTransaction()
                '*****データレイヤーのインスタンス化*****
                Dim t500idxFLayer As New T500idxDLayer("AA01", tra)
                ' The caller's T500_idx row is wrapped in the insert bean and passed to a data
                ' layer built on tra, so the insert becomes permanent only at the Commit below.
                Dim t500idxIn As New Bean.T500idxDLayer_InsertT500idxIn
                t500idxIn.T500_idx = Tblidx
                t500idxFLayer.InsertT500idx(t500idxIn)
                'コミット
                tra.Commit()

            Catch bsex As BRASystemException
                ' tra is still Nothing if BeginTransaction itself threw, so a rollback is tried
                ' only when a transaction was actually opened; the same exception is then passed
                ' back to the caller.
                If tra Is Nothing Then
                Else
                    tra.Rollback()
                End If

                Throw bsex
            Finally
                'ログ出力[終了ログ]
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' 取引先テーブルをアップデートする。
        ''' </summary>
        ''' <param name="khnjhTbl">取引先テーブル格納用クラス</param>
        ''' <remarks></remarks>
        Public Sub UpdateKhnjh(ByVal khnjhTbl As T000_khnjh, ByVal TorokuKbn As Boolean, ByVal checkOn税率 As IEnumerable(Of ZeikubunIDBaseNumber))
            '処理名の取得
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            'トランザクションの設定
            Dim tra As SqlCeTransaction = Nothing

            ' The read, the delete and the insert below all share one transaction, so a failure at
            ' any step rolls back and leaves the original T000 row in place.
            Try
                '［ログ出力］処理開始
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

                tra = DBConnection.BeginTransaction()
                ' The data-layer object is built on tra, so the select, delete and insert it
                ' performs below all run inside this transaction.
                Dim bwA001FLayer As New T000khnjhDLayer("AA01", tra)
                Dim T000outread As Bean.T000khnjhDLayer_SelectT000khnjh01ListOut

                'INパラメータの格納クラスのインスタンス化
                T000outread = bwA001FLayer.SelectT000khnjh01List

                '取得した取引先レコードのリストをオブジェクトにセット
                Dim khnjhTblListShort As List(Of T000_khnjh) = T000outread.T000_khnjhlist
                Dim khnjhTblShort As T000_khnjh

                ' Only the first T000 row is used as the base record. An empty table makes this
                ' indexer throw ArgumentOutOfRangeException, and the generic Catch below turns
                ' that into a rollback and rethrow.
                khnjhTblShort = khnjhTblListShort(0)

                'データ詰め作
                'システム年度の取得(実行年度)
                Dim startTime As DateTime = DateTime.Now
                ' Fields from the caller's row are copied onto the stored row. Any T000 column not
                ' assigned here keeps its current database value in the row that is written back.
                khnjhTblShort.Seir_no = khnjhTbl.Seir_no                    '会社名
                khnjhTblShort.Jgysho_mei = khnjhTbl.Jgysho_mei              '事業所名
                khnjhTblShort.Jgynusi_mei = khnjhTbl.Jgynusi_mei            '事業主氏名
                khnjhTblShort.Jgynusi_kana = khnjhTbl.Jgynusi_kana          '事業主氏名カナ
                khnjhTblShort.Kain_no = khnjhTbl.Kain_no                    '会員番号
                khnjhTblShort.Seir_no = khnjhTbl.Seir_no                    '請求№
                khnjhTblShort.Gysh_kbn = khnjhTbl.Gysh_kbn                  '業種区分
                khnjhTblShort.Fdsnchntikng_flg = khnjhTbl.Fdsnchntikng_flg  'その他の所得
                khnjhTblShort.Nogykng_flg = khnjhTbl.Nogykng_flg            '農業所得
                khnjhTblShort.Tndshhiz_flg = khnjhTbl.Tndshhiz_flg          '単一記帳方式
                khnjhTblShort.Tndshhiz_kbn = khnjhTbl.Tndshhiz_kbn          '単一記帳方式区分
                khnjhTblShort.Jndshhiz_flg = khnjhTbl.Jndshhiz_flg          '二重記帳方式

                khnjhTblShort.Jndshhiz_kbn = khnjhTbl.Jndshhiz_kbn          '二重記帳方式区分
                khnjhTblShort.Szgenkaksn_flg = khnjhTbl.Szgenkaksn_flg      '消費増減額（今期－前期）

                '新規登録の場合かどうか？
                If TorokuKbn Then
                    ' The opening-period dates and the data kind are taken from the caller only
                    ' when TorokuKbn is True; otherwise the values already stored are kept.
                    khnjhTblShort.Kaikkknstr_date = khnjhTbl.Kaikkknstr_date    '開始期間開始
                    khnjhTblShort.Kaikkknend_date = khnjhTbl.Kaikkknend_date    '開始期間終了
                    khnjhTblShort.Data_kbn = khnjhTbl.Data_kbn                  'データ区分
                End If
                ' These last fields are copied whatever TorokuKbn is, and the journal update date
                ' comes from the clock reading taken above, not from the caller's row.
                khnjhTblShort.Kaiszndksete_date = khnjhTbl.Kaiszndksete_date    '前回ソフト開始年月日
                khnjhTblShort.Kaik_nend = khnjhTbl.Kaik_nend                    '開始年度
                khnjhTblShort.Sishksn_date = startTime                          '仕訳更新年月日
                khnjhTblShort.Sishksnusr_mei = khnjhTbl.Sishksnusr_mei          '仕訳更新ユーザ
                '取引先テーブルを削除
                bwA001FLayer.DeleteT000khnjh()

                '取引先テーブルをインサート
                Dim t000InsertIn As New T000khnjhDLayer_InsertT000khnjhIn
                ' The table is replaced rather than updated in place: the delete above runs first,
                ' then the merged row is inserted, and only the shared transaction makes the two
                ' steps atomic.
                t000InsertIn.T000_khnjh = khnjhTblShort
                bwA001FLayer.InsertT000khnjh(t000InsertIn)

                'コミット
                tra.Commit()

            Catch bsex As BRASystemException
                If tra Is Nothing Then
                Else
                    tra.Rollback()
                End If
                Throw bsex
            Catch ex As Exception
                ' Any other exception, such as the empty-list case above, is also rolled back; a
                ' plain Throw keeps the original stack trace.
                If tra IsNot Nothing Then
                    tra.Rollback()
                End If
                Throw
            Finally
                '［ログ出力］処理終了
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' T014税区分制御を更新します。
        ''' </summary>
        ''' <param name="khnjhTbl">取引先テーブル格納用クラス</param>
        ''' <param name="checkOn税率">チェックボックスがチェックされている税率</param>
        ''' <remarks></remarks>
        Public Sub UpdateZeikbn(ByVal khnjhTbl As T000_khnjh, ByVal checkOn税率 As IEnumerable(Of ZeikubunIDBaseNumber))
            '処理名の取得
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            'トランザクションの設定
            Dim tra As SqlCeTransaction = Nothing

            Try
                '［ログ出力］処理開始
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

                ' The transaction is opened before the rates are mapped, so an unknown enum value
                ' in the loop below still goes through the generic Catch and rolls back.
                tra = DBConnection.BeginTransaction()

                ' One timestamp is taken at the start, so every T014 row changed in this call gets
                ' the same Saishukoshin_date.
                Dim kousinbi As DateTime = DateTime.Now

                ' Checked rates become the byte codes stored in T014.Zeiritsu_kubun: 5, 8 and 10
                ' stay as they are, and the reduced 8% rate becomes 18 so it is not confused with
                ' the standard 8. For example, checking 税率10pc and 税率軽減8pc gives {10, 18}. Because
                ' this is a HashSet, duplicate input entries have no effect.
                Dim on率 As New HashSet(Of Byte)
                For Each r In checkOn税率
                    Select Case r
                        Case ZeikubunIDBaseNumber.税率5pc : on率.Add(5)
                        Case ZeikubunIDBaseNumber.税率8pc : on率.Add(8)
                        Case ZeikubunIDBaseNumber.税率10pc : on率.Add(10)
                        Case ZeikubunIDBaseNumber.税率軽減8pc : on率.Add(18)
                        ' A rate with no case here throws. Any rate added to ZeikubunIDBaseNumber
                        ' needs a case in this loop and a matching case in
                        ' GetAvailable消費税率FromT014税区分制御.
                        Case Else : Throw New InvalidOperationException
                    End Select
                Next


                ' The LINQ context is opened on the same connection the transaction belongs to.
                Using db As New BRADataContext(tra.Connection)

                    ' Every T014 row is rewritten, not just rows whose setting changed. With on率 =
                    ' {10, 18}, rows with code 5 or 8 get Tekiyo_umu False, rows with 10 or 18 get
                    ' True, and every row gets the same date and user. An empty checkOn税率
                    ' therefore switches every rate off.
                    For Each ll As T014_zeikubun_seigyo In db.T014_zeikubun_seigyo
                        Dim is対象税率 As Boolean = on率.Contains(ll.Zeiritsu_kubun)
                        ll.Tekiyo_umu = is対象税率
                        ll.Saishukoshin_date = kousinbi
                        ll.Saishukoshin_user = khnjhTbl.Sishksnusr_mei
                    Next

                    ' All pending row changes go to the database in this one SubmitChanges call,
                    ' before the transaction is committed.
                    db.SubmitChanges()

                    tra.Commit()
                    ' tra is cleared after Commit so that the Catch blocks below cannot try to
                    ' roll back a committed transaction if a later step, such as disposing the
                    ' context, throws.
                    tra = Nothing
                End Using

            Catch bsex As BRASystemException
                If tra Is Nothing Then
                Else
                    tra.Rollback()
                End If
                Throw bsex
            Catch ex As Exception
                ' In this path the transaction is also disposed after it is rolled back.
                If tra IsNot Nothing Then
                    tra.Rollback()
                    tra.Dispose()
                End If
                Throw
            Finally
                '［ログ出力］処理終了
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        '----------------------------------------------------------------------
        'ISSUE-SC-DB-CHG-003
        '----------------------------------------------------------------------
        Public Sub UpdateKeigenSeigyo(ByVal khnjhTbl As T000_khnjh)
            '処理名の取得
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            'トランザクションの設定
            Dim tra As SqlCeTransaction = Nothing

            Try
                '［ログ出力］処理開始
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

                ' A null row skips all the work. Exit Try still runs Finally, so the end log is
                ' written and the database is not touched.
                If IsNothing(khnjhTbl) Then Exit Try

                Dim KousinDate As DateTime = DateTime.Now

                ' Both the fiscal year and the current clock must have reached the start of the
                ' 10% rate. If that start date falls in year Y, then a Kaik_nend of Y-1, or a run
                ' before the date itself, leaves T021 unchanged.
                If khnjhTbl.Kaik_nend >= ZeikubunCode.StartDateOf税率10pc.Year AndAlso
                        KousinDate >= ZeikubunCode.StartDateOf税率10pc Then

                    ' This InvalidOperationException is not a BRASystemException, so no Catch here
                    ' handles it; no transaction has been opened at this point anyway.
                    If Not DBConnection.CanGetConnection Then
                        Throw New InvalidOperationException()
                    End If

                    tra = DBConnection.BeginTransaction()

                    Using db As New BRADataContext(tra.Connection)

                        ' ToList loads every T021 row into memory before SingleOrDefault runs.
                        ' SingleOrDefault returns Nothing for an empty table and throws
                        ' InvalidOperationException if there is more than one row.
                        Dim record As T021_keigen_seigyo = (From rr In db.T021_keigen_seigyo.ToList).SingleOrDefault

                        '2019/9/25 rev.1.1 duedate 7/3 ISSUE-SC-DB-014 19セール通し対応
                        'マスタデータのデータアップロードが増えたため "If record Is Nothing Then" から "If NOT record Is Nothing" で差分修正
                        If NOT IsNothing(record) AndAlso record.Taxrate_switch_flg = False Then
                            ' An existing row whose switch flag is still False is replaced: it is
                            ' deleted and a new row with the flag True is inserted, stamped with
                            ' the current time and the caller's user. A missing row, or one
                            ' already True, is left as it is.
                            db.T021_keigen_seigyo.DeleteOnSubmit(record)
                            record = Nothing

                            record = New T021_keigen_seigyo

                            record.Taxrate_switch_flg = True
                            record.Saishukoshin_date = KousinDate
                            record.Saishukoshin_user = khnjhTbl.Sishksnusr_mei

                            ' DeleteOnSubmit and InsertOnSubmit only queue the changes; nothing
                            ' reaches the database until SubmitChanges runs.
                            db.T021_keigen_seigyo.InsertOnSubmit(record)
                        End If

                        ' When nothing is pending, SubmitChanges sends nothing and the transaction
                        ' is still committed.
                        db.SubmitChanges()

                        ' Commit happens only inside the date check, so when the check fails no
                        ' transaction is opened and the Catch has nothing to roll back.
                        tra.Commit()
                    End Using
                End If


            Catch bsex As BRASystemException
                If tra Is Nothing Then
                Else
                    tra.Rollback()
                End If
                Throw bsex
            Finally
                '［ログ出力］処理終了
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' Returns the tax rates whose T014 row has Tekiyo_umu set to True; rows where it is
        ''' Nothing or False are left out. This method reads through a plain connection from
        ''' DBConnection and has no transaction, no logging and no Catch.
        ''' </summary>
        Public Function GetAvailable消費税率FromT014税区分制御() As ISet(Of ZeikubunIDBaseNumber)
            Dim result As IEnumerable(Of Byte)
            Using db As New BRADataContext(DBConnection.GetConnection)

                ' ToList makes the query run while the context is still open; a deferred query
                ' enumerated after End Using would run against a disposed context.
                result = (From record In db.T014_zeikubun_seigyo
                         Where record.Tekiyo_umu.HasValue AndAlso record.Tekiyo_umu.Value
                         Select record.Zeiritsu_kubun).ToList
            End Using

            ' Byte codes are mapped back to enum values in the reverse of UpdateZeikbn, so
            ' applicable codes 10 and 18 give {税率10pc, 税率軽減8pc}. Repeated codes collapse in the
            ' HashSet, and an unknown code throws InvalidOperationException to the caller.
            Dim ret As New HashSet(Of ZeikubunIDBaseNumber)

            For Each r As Byte In result
                Select Case r
                    Case 5 : ret.Add(ZeikubunIDBaseNumber.税率5pc)
                    Case 8 : ret.Add(ZeikubunIDBaseNumber.税率8pc)
                    Case 10 : ret.Add(ZeikubunIDBaseNumber.税率10pc)
                    Case 18 : ret.Add(ZeikubunIDBaseNumber.税率軽減8pc)
                    Case Else : Throw New InvalidOperationException
                End Select
            Next

            Return ret
        End Function

        ''' <summary>
        ''' 科目テーブルを更新する
        ''' </summary>
        ''' <param name="kmkMainCd1">更新区分１</param>
        ''' <param name="kmkMainCd2">更新区分２</param>
        ''' <remarks></remarks>
        Public Sub UpdateFdsnchntikngFlg(ByVal kmkMainCd1 As String, ByVal kmkMainCd2 As String)
            '処理名の取得
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            'トランザクションの設定
            Dim tra As SqlCeTransaction = Nothing

            Try
                '［ログ出力］処理開始
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

                tra = DBConnection.BeginTransaction()

                '科目テーブルのデータレイヤーのインスタンス生成
                Dim t002F As New T002knjkmkDLayer("AA01", tra)
                Dim t002Din As New T002knjkmkDLayer_UpdateT002knjkmk01In

                '科目テーブルの条件に検索条件をセットし更新
                t002Din.Kmk_main_cd1 = kmkMainCd1
                t002Din.Kmk_main_cd2 = kmkMainCd2
                ' Both codes are passed unchanged to UpdateT002knjkmk01 on a data layer built on
                ' tra; the Commit below is what makes its change permanent.
                t002F.UpdateT002knjkmk01(t002Din)

                'Commit
                tra.Commit()

            Catch bsex As BRASystemException
                If tra Is Nothing Then
                Else
                    tra.Rollback()
                End If
                Throw bsex
            Finally
                '［ログ出力］処理終了
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub
        ''' <summary>
        ''' 科目テーブルを更新する
        ''' </summary>
        ''' <param name="kmkMainCd1">更新区分１</param>
        ''' <param name="kmkMainCd2">更新区分２</param>
        ''' <remarks></remarks>
        Public Sub UpdateNogykngFlg(ByVal kmkMainCd1 As String, ByVal kmkMainCd2 As String)
            '処理名の取得
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            'トランザクションの設定
            Dim tra As SqlCeTransaction = Nothing

            Try
                '［ログ出力］処理開始
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

                tra = DBConnection.BeginTransaction()

                '科目テーブルのデータレイヤーのインスタンス生成
                Dim t002F As New T002knjkmkDLayer("AA01", tra)
                Dim t002Din As New T002knjkmkDLayer_UpdateT002knjkmk02In

                '科目テーブルの条件に検索条件をセットし更新
                t002Din.Kmk_main_cd1 = kmkMainCd1
                t002Din.Kmk_main_cd2 = kmkMainCd2
                ' Works the same way as UpdateFdsnchntikngFlg, but uses the 02 input bean and
                ' UpdateT002knjkmk02.
                t002F.UpdateT002knjkmk02(t002Din)

                'Commit
                tra.Commit()

            Catch bsex As BRASystemException
                If tra Is Nothing Then
                Else
                    tra.Rollback()
                End If
                Throw bsex
            Finally
                '［ログ出力］処理終了
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub
        ''' <summary>
        ''' 科目テーブルを更新する
        ''' </summary>
        ''' <param name="kmkCd1">科目１～15</param>
        ''' <remarks></remarks>
        Public Sub UpdateSzgenkaksnFlg(ByVal kmkCd1 As String, ByVal kmkCd2 As String, ByVal kmkCd3 As String,
                                       ByVal kmkCd4 As String, ByVal kmkCd5 As String, ByVal kmkCd6 As String,
                                       ByVal kmkCd7 As String, ByVal kmkCd8 As String, ByVal kmkCd9 As String,
                                       ByVal kmkCd10 As String, ByVal kmkCd11 As String, ByVal kmkCd12 As String,
                                       ByVal kmkCd13 As String, ByVal kmkCd14 As String, ByVal kmkCd15 As String)

            '処理名の取得
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            'トランザクションの設定
            Dim tra As SqlCeTransaction = Nothing

            Try
                '［ログ出力］処理開始
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

                tra = DBConnection.BeginTransaction()

                '科目テーブルのデータレイヤーのインスタンス生成
                Dim t002F As New T002knjkmkDLayer("AA01", tra)
                Dim t002Din As New T002knjkmkDLayer_UpdateT002knjkmk03In

                '科目テーブルの条件に検索条件をセットし更新
                t002Din.Kmk_cd1 = kmkCd1
                ' The parameters map by position: kmkCd1 goes to Kmk_cd1 and so on up to kmkCd15
                ' and Kmk_cd15, all in the 03 input bean.
                t002Din.Kmk_cd2 = kmkCd2
                t002Din.Kmk_cd3 = kmkCd3
                t002Din.Kmk_cd4 = kmkCd4
                t002Din.Kmk_cd5 = kmkCd5
                t002Din.Kmk_cd6 = kmkCd6
                t002Din.Kmk_cd7 = kmkCd7
                t002Din.Kmk_cd8 = kmkCd8
                t002Din.Kmk_cd9 = kmkCd9
                t002Din.Kmk_cd10 = kmkCd10
                t002Din.Kmk_cd11 = kmkCd11
                t002Din.Kmk_cd12 = kmkCd12
                t002Din.Kmk_cd13 = kmkCd13
                t002Din.Kmk_cd14 = kmkCd14
                t002Din.Kmk_cd15 = kmkCd15
                ' All fifteen codes go to the data layer in a single UpdateT002knjkmk03 call,
                ' inside this method's transaction.
                t002F.UpdateT002knjkmk03(t002Din)

                'Commit
                tra.Commit()

            Catch bsex As BRASystemException
                If tra Is Nothing Then
                Else
                    tra.Rollback()
                End If
                Throw bsex
            Finally
                '［ログ出力］処理終了
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' 全ての事例を取得し、リストで返します。
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SearchSwkList() As List(Of T001_swk)
            ''処理名の取得
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            ' This method only reads and opens no transaction. Unlike the update methods, it logs
            ' unexpected exceptions and converts them into a BRASystemException.
            Try
                '［ログ出力］処理開始
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

                Dim tblList As New List(Of T001_swk)
                Dim t001F As New T001swkDLayer("AA01", Nothing)
                ' The rows returned by SelectT001swk04List become the list this method returns.
                Dim Tout As Bean.T001swkDLayer_SelectT001swk04ListOut = t001F.SelectT001swk04List
                '取得した取引先レコードのリストをオブジェクトにセット
                tblList = Tout.T001_swklist
                '仕訳の借方・貸方の勘定科目を結合する
                Dim knjkmkList As List(Of T002_knjkmk) = New T002knjkmkDLayer("AA01").SelectT002knjkmk37List().T002_knjkmklist
                ' The account list is loaded once before the loop and reused for every journal
                ' row.
                For Each swk As T001_swk In tblList
                    ' Each journal row gets the account rows that match either its debit side
                    ' (Krkt_kmk_cd with Krkt_hj_kmk_cd) or its credit side (Kskt_kmk_cd with
                    ' Kskt_hj_kmk_cd). Sub-account codes are compared after Trim, so "01 " matches
                    ' "01"; main codes must match exactly. The full account list is scanned for
                    ' each row, so the cost grows with journal rows times accounts.
                    swk.ListKanjyoumkst = knjkmkList.Where(Function(k) (k.Kmk_cd = swk.Krkt_kmk_cd AndAlso Trim(k.Hj_kmk_cd) = Trim(swk.Krkt_hj_kmk_cd)) OrElse
                                                               (k.Kmk_cd = swk.Kskt_kmk_cd AndAlso Trim(k.Hj_kmk_cd) = Trim(swk.Kskt_hj_kmk_cd))).ToList()
                Next
                ' The returned list is the one the data layer produced, now with ListKanjyoumkst
                ' set on each row.
                Return tblList

            Catch bsex As BRASystemException
                '上位層にException変換せずにスロー
                Throw
            Catch ex As Exception
                '未定義のエラーが発生した場合
                '＊＊MessageID=ZZM499E&{0}=AA01FLayer/SELECT＊＊
                _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
                ' The original exception is logged above and replaced by a ZZM499E
                ' BRASystemException, so callers handle a single exception type.
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                '［ログ出力］処理終了
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

        ''' <summary>
        ''' Swkテーブルのレコードをアップデートする
        ''' </summary>
        ''' <param name="krktZkbn"></param>
        ''' <param name="kaikNend"></param>
        ''' <remarks></remarks>
        Public Sub UpdateKrktZkbn(ByVal krktZkbn As Integer, ByVal kaikNend As Integer)
            '処理名の取得
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            'トランザクションの設定
            Dim tra As SqlCeTransaction = Nothing

            Try
                '［ログ出力］処理開始
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

                tra = DBConnection.BeginTransaction()

                'Swkテーブルのデータレイヤーのインスタンス生成
                Dim t001S As New T001swkDLayer("AA01", tra)
                Dim t001Sin As New T001swkDLayer_UpdateT001swk01In
                '検索結果の出力クラスでアップデート
                t001Sin.Krkt_z_kbn = krktZkbn
                t001Sin.Kaik_nend = kaikNend
                ' krktZkbn and kaikNend are passed unchanged to UpdateT001swk01 on a data layer
                ' built on tra; nothing is changed until the Commit below.
                t001S.UpdateT001swk01(t001Sin)
                'Commit
                tra.Commit()

            Catch bsex As BRASystemException
                If tra Is Nothing Then
                Else
                    tra.Rollback()
                End If
                Throw bsex
            Finally
                '［ログ出力］処理終了
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub
        ''' <summary>
        ''' Swkテーブルのレコードをアップデートする
        ''' </summary>
        ''' <param name="krktZkbn"></param>
        ''' <param name="krktKmkCd"></param>
        ''' <param name="krktHjKmkCd"></param>
        ''' <param name="kaikNend"></param>
        ''' <remarks></remarks>
        Public Sub UpdateKrktZkbnKani(ByVal krktZkbn As Integer, ByVal krktKmkCd As String, ByVal krktHjKmkCd As String, ByVal kaikNend As Integer)
            '処理名の取得
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            'トランザクションの設定
            Dim tra As SqlCeTransaction = Nothing

            Try
                '［ログ出力］処理開始
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

                tra = DBConnection.BeginTransaction()

                'Swkテーブルのデータレイヤーのインスタンス生成
                Dim t001S As New T001swkDLayer("AA01", tra)
                Dim t001Sin As New T001swkDLayer_UpdateT001swk03In
                '検索結果の出力クラスでアップデート
                t001Sin.Krkt_z_kbn = krktZkbn
                t001Sin.Krkt_kmk_cd = krktKmkCd
                t001Sin.Krkt_hj_kmk_cd = krktHjKmkCd
                t001Sin.Kaik_nend = kaikNend
                ' Unlike UpdateKrktZkbn, this version also passes the debit account and
                ' sub-account codes, through the 03 input bean.
                t001S.UpdateT001swk03(t001Sin)
                'Commit
                tra.Commit()

            Catch bsex As BRASystemException
                If tra Is Nothing Then
                Else
                    tra.Rollback()
                End If
                Throw bsex
            Finally
                '［ログ出力］処理終了
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' Swkテーブルのレコードをアップデートする
        ''' </summary>
        ''' <param name="ksktZkbn"></param>
        ''' <param name="kaikNend"></param>
        ''' <remarks></remarks>
        Public Sub UpdateKsktZkbn(ByVal ksktZkbn As Integer, ByVal kaikNend As Integer)
            '処理名の取得
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            'トランザクションの設定
            Dim tra As SqlCeTransaction = Nothing

            Try
                '［ログ出力］処理開始
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

                tra = DBConnection.BeginTransaction()

                'Swkテーブルのデータレイヤーのインスタンス生成
                Dim t001S As New T001swkDLayer("AA01", tra)
                Dim t001Sin As New T001swkDLayer_UpdateT001swk02In
                '検索結果の出力クラスでアップデート
                t001Sin.Kskt_z_kbn = ksktZkbn
                t001Sin.Kaik_nend = kaikNend
                ' Credit-side counterpart of UpdateKrktZkbn, going through the 02 input bean and
                ' UpdateT001swk02.
                t001S.UpdateT001swk02(t001Sin)
                'Commit
                tra.Commit()

            Catch bsex As BRASystemException
                If tra Is Nothing Then
                Else
                    tra.Rollback()
                End If
                Throw bsex
            Finally
                '［ログ出力］処理終了
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub
        ''' <summary>
        ''' Swkテーブルのレコードをアップデートする
        ''' </summary>
        ''' <param name="ksktZkbn"></param>
        ''' <param name="ksktKmkCd"></param>
        ''' <param name="ksktHjKmkCd"></param>
        ''' <param name="kaikNend"></param>
        ''' <remarks></remarks>
        Public Sub UpdateKsktZkbnKani(ByVal ksktZkbn As Integer, ByVal ksktKmkCd As String, ByVal ksktHjKmkCd As String, ByVal kaikNend As Integer)
            '処理名の取得
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            'トランザクションの設定
            Dim tra As SqlCeTransaction = Nothing

            Try
                '［ログ出力］処理開始
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

                tra = DBConnection.BeginTransaction()

                'Swkテーブルのデータレイヤーのインスタンス生成
                Dim t001S As New T001swkDLayer("AA01", tra)
                Dim t001Sin As New T001swkDLayer_UpdateT001swk04In
                '検索結果の出力クラスでアップデート
                t001Sin.Kskt_z_kbn = ksktZkbn
                t001Sin.Kskt_kmk_cd = ksktKmkCd
                t001Sin.Kskt_hj_kmk_cd = ksktHjKmkCd
                t001Sin.Kaik_nend = kaikNend
                ' Credit-side counterpart of UpdateKrktZkbnKani, passing the credit account and
                ' sub-account codes through the 04 input bean.
                t001S.UpdateT001swk04(t001Sin)
                'Commit
                tra.Commit()

            Catch bsex As BRASystemException
                If tra Is Nothing Then
                Else
                    tra.Rollback()
                End If
                Throw bsex
            Finally
                '［ログ出力］処理終了
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub
        ''' <summary>
        ''' 科目テーブルをアップデートする
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub UpdateKnjkmk(ByVal knjkmk As T002_knjkmk)
            '処理名の取得
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            'トランザクションの設定
            Dim tra As SqlCeTransaction = Nothing

            Try
                '［ログ出力］処理開始
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

                tra = DBConnection.BeginTransaction()
                Dim t002FL As New T002knjkmkDLayer("AA01", tra)

                'IN,OUTパラメータの格納クラスのインスタンス化
                Dim t002knjkmkUpIn As New Bean.T002knjkmkDLayer_UpdateT002knjkmkIn
                '診断結果リストのObjectをセット
                t002knjkmkUpIn.T002_knjkmk = knjkmk
                ' The caller's whole T002_knjkmk row is passed to UpdateT002knjkmk inside tra.
                t002FL.UpdateT002knjkmk(t002knjkmkUpIn)

                'Commit
                tra.Commit()
                ' tra is cleared after Commit so the Catch below cannot try to roll back a
                ' committed transaction.
                tra = Nothing

            Catch bsex As BRASystemException
                If tra Is Nothing Then
                Else
                    tra.Rollback()
                End If
                Throw bsex
            Finally
                '［ログ出力］処理終了
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' 現年度の今期と次期の仕訳を残して削除する
        ''' </summary>
        ''' <param name="fdsnFlg">非継続グループ区分</param>
        ''' <remarks></remarks>
        Public Sub ChangeKengyo(ByVal fdsnFlg As Boolean, ByVal ngyflag As Boolean)
            '処理名の取得
            Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            'トランザクションの設定
            Dim tra As SqlCeTransaction = Nothing

            Try
                '［ログ出力］処理開始
                _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

                ' Every step below shares this one transaction, so a BRASystemException at any
                ' point also rolls back the steps already done in this call.
                tra = DBConnection.BeginTransaction()

                Dim t000F As New T000khnjhDLayer(Nothing, tra)
                Dim t000list As List(Of T000_khnjh) = t000F.SelectT000khnjh01List().T000_khnjhlist

                ' When T000 has a row, the first one has both version numbers cleared and is
                ' written back; an empty T000 is skipped without error.
                If t000list.Count > 0 Then
                    Dim b000 As T000_khnjh = t000list(0)
                    b000.Snkksh_shoh_ver_no = Nothing
                    b000.Snkksh_shotk_ver_no = Nothing

                    Dim bin As New T000khnjhDLayer_UpdateT000khnjhIn
                    bin.T000_khnjh = b000
                    t000F.UpdateT000khnjh(bin)
                End If

                ' When fdsnFlg is True, this branch runs the T109 to T113 delete calls and removes
                ' the T114 rows whose Gysh_bnr_cd is 2.
                If fdsnFlg Then
                    Dim t109F As New T109ksn1fdsnDLayer(Nothing, tra)
                    Call t109F.DeleteT109ksn1fdsn01()

                    Dim t110F As New T110ksn2fdsnDLayer(Nothing, tra)
                    Call t110F.DeleteT110ksn2fdsn01()

                    Dim t111F As New T111ksn3fdsnDLayer(Nothing, tra)
                    Call t111F.DeleteT111ksn3fdsn01()

                    Dim t112F As New T112ksn4fdsnDLayer(Nothing, tra)
                    Call t112F.DeleteT112ksn4fdsn01()

                    Dim t113F As New T113fdsnuwkDLayer(Nothing, tra)
                    Call t113F.DeleteT113fdsnuwk01()

                    Dim t114F As New T114gnkssnDlayer(Nothing, tra)
                    Dim t114List As List(Of T114_gnkssn) = t114F.SelectT114gnkssn01List().T114_gnkssnlist
                    ' T114 rows are read in full and filtered in memory, and each matching row is
                    ' deleted by its Trk_no with one call per row. For example, if T114 holds rows
                    ' with Gysh_bnr_cd 1, 2 and 3, only the row with 2 is deleted here.
                    If t114List.Count > 0 Then
                        t114List = (From k In t114List
                                  Where k.Gysh_bnr_cd = 2
                                  Select k).ToList

                        For Each ll As T114_gnkssn In t114List
                            Dim b114 As New T114gnkssnDlayer_DeleteT114gnkssn01In
                            b114.trk_no = ll.Trk_no
                            t114F.DeleteT114gnkssn01(b114)
                        Next
                    End If
                End If

                ' When ngyflag is True, this branch runs the T105 to T108 delete calls and removes
                ' the T114 rows whose Gysh_bnr_cd is 3, in the same way as above.
                If ngyflag Then
                    Dim t105ksn1F As New T105ksn1ngyDLayer(Nothing, tra)
                    Call t105ksn1F.DeleteT105ksn1ngy01()

                    Dim t106ksn2F As New T106ksn2ngyDLayer(Nothing, tra)
                    Call t106ksn2F.DeleteT106ksn2ngy01()

                    Dim t107ksn3F As New T107ksn3ngyDLayer(Nothing, tra)
                    Call t107ksn3F.DeleteT107ksn3ngy01()

                    Dim t108ksn4F As New T108ksn4ngyDLayer(Nothing, tra)
                    Call t108ksn4F.DeleteT108ksn4ngy01()

                    Dim t114F As New T114gnkssnDlayer(Nothing, tra)
                    Dim t114List As List(Of T114_gnkssn) = t114F.SelectT114gnkssn01List().T114_gnkssnlist
                    If t114List.Count > 0 Then
                        t114List = (From k In t114List
                                  Where k.Gysh_bnr_cd = 3
                                  Select k).ToList

                        For Each ll As T114_gnkssn In t114List
                            Dim b114 As New T114gnkssnDlayer_DeleteT114gnkssn01In
                            b114.trk_no = ll.Trk_no
                            t114F.DeleteT114gnkssn01(b114)
                        Next
                    End If
                End If

                Dim t115F As New T115gnkknrDLayer(Nothing, tra)
                Dim t115List As List(Of T115_gnkknr) = t115F.SelectT115gnkknr01List().T115_gnkknrlist
                If t115List.Count > 0 Then
                    ' The first T115 row has its sort fields reset to 0 only for the flags that
                    ' are True. It is written back even when both flags are False, in which case
                    ' its values stay as they were read.
                    Dim t115 As T115_gnkknr = t115List(0)
                    If fdsnFlg Then
                        t115.Gnk_hds_sort = 0
                    End If
                    If ngyflag Then
                        t115.Gnk_ngy_sort = 0
                    End If
                    Dim t115In As New T115gnkknrDLayer_UpadateT115gnkknrIn
                    t115In.T115_gnkknr = t115
                    t115F.UpadateT115gnkknr(t115In)
                End If

                ' If either flag is True, every delete call from T200 to T221 runs, whichever flag
                ' it was. With both flags False, only the T000 and T115 writes above take place.
                If fdsnFlg OrElse ngyflag Then
                    Dim t200F As New T200snkb1DLayer(Nothing, tra)
                    Call t200F.DeleteT200snkb101()

                    Dim t201F As New T201snkb2DLayer(Nothing, tra)
                    Call t201F.DeleteT201snkb201()

                    Dim t202F As New T202synkngksytkngkDLayer(Nothing, tra)
                    Call t202F.DeleteT202synkngksytkngk01()

                    Dim t203F As New T203sytkj1DLayer(Nothing, tra)
                    Call t203F.DeleteT203sytkj101()

                    Dim t204F As New T204sytkj2DLayer(Nothing, tra)
                    Call t204F.DeleteT204sytkj201()

                    Dim t205F As New T205snkb41DLayer(Nothing, tra)
                    Call t205F.DeleteT205snkb4101()

                    Dim t206F As New T206snkb42DLayer(Nothing, tra)
                    Call t206F.DeleteT206snkb4201()

                    Dim t207F As New T207snkknrDLayer(Nothing, tra)
                    Call t207F.DeleteT207snkknr01()

                    Dim t208F As New T208snkb3DLayer(Nothing, tra)
                    Call t208F.DeleteT208snkb301()

                    Dim t209F As New T209snkb3kbksms1DLayer(Nothing, tra)
                    Call t209F.DeleteT209snkb3kbksms101()

                    Dim t210F As New T210snkb3fhyDLayer(Nothing, tra)
                    Call t210F.DeleteT210snkb3fhy01()

                    Dim t211F As New T211snkb2sytmsDLayer(Nothing, tra)
                    Call t211F.DeleteT211snkb2sytms01()

                    Dim t212F As New T212snkb2jgsmsDLayer(Nothing, tra)
                    Call t212F.DeleteT212snkb2jgsms01()

                    Dim t213F As New T213sytkj2fysmsDLayer(Nothing, tra)
                    Call t213F.DeleteT213sytkj2fysms01()

                    Dim t214F As New T214snkb3kbksms21DLayer(Nothing, tra)
                    Call t214F.DeleteT214snkb3kbksms2101()

                    Dim t215F As New T215snkb3kbksms22DLayer(Nothing, tra)
                    Call t215F.DeleteT215snkb3kbksms2201()

                    Dim t216F As New T216sytkj1jsnhknmsDLayer(Nothing, tra)
                    Call t216F.DeleteT216sytkj1jsnhknms01()

                    Dim t217F As New T217snkb2fyszkmsDLayer(Nothing, tra)
                    Call t217F.DeleteT217snkb2fyszkms01()

                    Dim t218F As New T218ksnbscDlayer(Nothing, tra)
                    Call t218F.DeleteT218ksnbsc()

                    Dim t219F As New T219ksnsynDlayer(Nothing, tra)
                    Call t219F.DeleteT219ksnsyn()

                    Dim t220F As New T220ksnjgyDlayer(Nothing, tra)
                    Call t220F.DeleteT220ksnjgy()

                    Dim t221F As New T221snkkrksDlayer(Nothing, tra)
                    Call t221F.DeleteT221snkkrks02()
                End If

                'Commit
                tra.Commit()
                ' tra is cleared after Commit so the Catch cannot roll back a committed
                ' transaction.
                tra = Nothing

            Catch bsex As BRASystemException
                If tra Is Nothing Then
                Else
                    tra.Rollback()
                End If
                Throw bsex
            Finally
                '［ログ出力］処理終了
                _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

    End Class
End Namespace
