' Serves the IM01 screen: two read methods return the list held in a data layer's select output,
' and InsertMnnyryk rewrites the T005_mnnyryk table. The write path takes a transaction from the
' shared DBConnection, runs DeleteT005mnnyryk02, inserts one row per list item through data-layer
' objects bound to that transaction, and only then commits. All three methods share the same
' wrapping through the _logger field. A BRASystemException passes through unlogged. Any other
' exception is logged and replaced by a BRASystemException with code ZZM499E.
Imports System.Data.SqlServerCe

Namespace Flayer

    Public Class IM01FLayer

        '''ログ出力クラスを定義
        Private _logger As New Cylelix.BRA.Common.Common.BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>
        ''' コンボボックス（科目）一覧の取得
        ''' </summary>
        ''' <returns>コンボボックス（科目）一覧の情報</returns>
        ''' <remarks></remarks>
        Public Function SearchMnnyrykList() As List(Of Cylelix.BRA.Common.Common.T005_mnnyryk)

            ' ログ出力メソッド名宣言
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            ' Because the Finally block writes METHOD_END, the end log line appears on every exit,
            ' including after an exception has been rethrown or replaced.
            Try
                ' ログ出力(メソッド開始)
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

                ''　コンボボックス（科目）一覧取得
                'データレイヤの準備

                Dim dlayer_T005mnnyryk As New Cylelix.BRA.Common.Dlayer.T005mnnyrykDLayer("IM01", Nothing)

                ' The data layer gets Nothing as its second argument, where InsertMnnyryk passes
                ' the open transaction.
                Dim TableOut_T005_mnnyryk = dlayer_T005mnnyryk.SelectT005mnnyryk01List()

                'コンボボックス（科目）一覧取得の戻り値にレイヤーで取得した値を代入

                Dim Result As New List(Of Cylelix.BRA.Common.Common.T005_mnnyryk)

                ' The list created on the line above is replaced here, so the caller receives the
                ' object held in T005_mnnyryklist rather than that new list.
                Result = TableOut_T005_mnnyryk.T005_mnnyryklist

                Return Result

            Catch ex As Global.Cylelix.BRA.Common.Common.BRASystemException

                '業務エラーは、ログ出力しないで再スロー
                Throw ex

            Catch ex As Exception

                ' 例外が発生した場合はエラーログを出力して、例外をスロー
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
                ' Any other failure, such as a database error raised inside the data layer, is
                ' logged with its original exception. It is then replaced by a BRASystemException
                ' carrying only the code ZZM499E, so callers see one error code whatever the
                ' cause.
                Throw New Global.Cylelix.BRA.Common.Common.BRASystemException("ZZM499E", Nothing)

            Finally
                ' ログ出力(メソッド終了)
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

            End Try
        End Function

        ''' <summary>
        '''コンボボックス（出金科目）一覧の取得
        ''' </summary>
        ''' <returns>出金科目一覧の情報</returns>
        ''' <remarks></remarks>
        Public Function SearchSkkyMnnyrykkList() As List(Of Cylelix.BRA.Common.Common.T013_skkymnnyryk)

            ' ログ出力メソッド名宣言
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                ' ログ出力(メソッド開始)
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

                ''　コンボボックス（出金科目）一覧取得

                'T013skkymnnyrykDLayer（T013_skkymnnyrykのデータレイヤ）インスタンス生成
                Dim dlayer_T013_skkymnnyryk As New Cylelix.BRA.Common.Dlayer.T013skkymnnyrykDLayer("IM01", Nothing)

                '出金科目一覧取得
                Dim TableOut_T013_skkymnnyryk = dlayer_T013_skkymnnyryk.SelectT013skkymnnyryk01List()

                'Listに変換
                Dim Result As New List(Of Cylelix.BRA.Common.Common.T013_skkymnnyryk)
                ' As in SearchMnnyrykList, the list made on the previous line is replaced by the
                ' one taken from the select output.
                Result = TableOut_T013_skkymnnyryk.T013_skkymnnyryklist

                'VO戻す
                Return Result

            Catch ex As Global.Cylelix.BRA.Common.Common.BRASystemException
                '業務エラーは、ログ出力しないで再スロー
                Throw ex

            Catch ex As Exception
                ' 例外が発生した場合はエラーログを出力して、例外をスロー
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
                Throw New Global.Cylelix.BRA.Common.Common.BRASystemException("ZZM499E", Nothing)

            Finally
                ' ログ出力(メソッド終了)
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

            End Try
        End Function

        ''' <summary>
        ''' 入金科目一と出金科目を入れる
        ''' </summary>
        ''' <param name="MnnyrykTbl">入金科目一と出金科目情報 </param>
        ''' <remarks></remarks>
        Public Sub InsertMnnyryk(ByVal MnnyrykTbl As List(Of Global.Cylelix.BRA.Common.Common.T005_mnnyryk))

            ' ログ出力メソッド名宣言
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            ' Declared outside the Try so the Catch block can reach it. It stays Nothing if
            ' BeginTransaction itself fails, and then nothing is rolled back.
            Dim tran As SqlCeTransaction = Nothing

            Try
                ' ログ出力(メソッド開始)
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

                ' beanIn and tableIn are rebuilt for each item. With three items the loop runs for
                ' n = 0, 1 and 2. With an empty list the bound is 0 To -1, the body never runs,
                ' and the commit keeps only the effect of the delete.
                Dim beanIn As Global.Cylelix.BRA.Common.Common.Bean.T005mnnyrykDLayer_InsertT005mnnyrykIn
                Dim tableIn As Global.Cylelix.BRA.Common.Common.T005_mnnyryk

                ' This variable is reassigned to a new data-layer object for every inserted row,
                ' and each one is bound to the same transaction as the delete.
                Dim mnnyrykDLayer As Global.Cylelix.BRA.Common.Dlayer.T005mnnyrykDLayer

                '現在の日時を取得()
                Dim dt As DateTime = DateTime.Now()

                'トランザクション開始
                tran = Global.Cylelix.BRA.Common.Common.DBConnection.BeginTransaction()

                ' T005mnnyrykDLayerインスタンス生成
                mnnyrykDLayer = New Global.Cylelix.BRA.Common.Dlayer.T005mnnyrykDLayer("IM01", tran)

                '科目一を全件削除する
                mnnyrykDLayer.DeleteT005mnnyryk02()

                ' The delete is committed only with the inserts below. If an insert fails, or the
                ' list is Nothing, the Catch block rolls back the delete as well.

                'MnnyrykTbl分ループを繰り返す
                For n As Integer = 0 To MnnyrykTbl.Count - 1

                    'Beanクラスのインスタンス生成
                    beanIn = New Global.Cylelix.BRA.Common.Common.Bean.T005mnnyrykDLayer_InsertT005mnnyrykIn

                    'テーブルの値を詰める
                    tableIn = New Global.Cylelix.BRA.Common.Common.T005_mnnyryk
                    ' A fresh T005_mnnyryk is filled from each item, so only the properties
                    ' assigned below reach the insert. The caller's objects are not passed to the
                    ' data layer.
                    tableIn.Trhk_br_no = MnnyrykTbl(n).Trhk_br_no               '取引枝番号

                    tableIn.Trhk_br_mei = MnnyrykTbl(n).Trhk_br_mei             '取引枝名

                    tableIn.Trhk_ny_no = MnnyrykTbl(n).Trhk_ny_no               '取引入力番号

                    tableIn.Trhk_ny_mei = MnnyrykTbl(n).Trhk_ny_mei             '取引入力名

                    tableIn.Trhk_dtl_no = MnnyrykTbl(n).Trhk_dtl_no             '取引種別番号

                    tableIn.Trhk_dtl_mei = MnnyrykTbl(n).Trhk_dtl_mei           '取引種別名

                    tableIn.Krkt_kmk_cd = MnnyrykTbl(n).Krkt_kmk_cd             '借方科目番号

                    tableIn.Kskt_kmk_cd = MnnyrykTbl(n).Kskt_kmk_cd             '貸方科目番号

                    tableIn.Gysh_menu_kbn = MnnyrykTbl(n).Gysh_menu_kbn         '業種メニュー区分

                    ' dt was read once, before the transaction began, so every row saved by one
                    ' call gets the same creation time; an item's own Sishksn_date is ignored.
                    tableIn.Sishksn_date = dt                                   '仕訳作成日付

                    tableIn.Sishksnusr_mei = MnnyrykTbl(n).Sishksnusr_mei       '仕訳作成者名

                    'Beanクラスにテーブルクラスを指定
                    beanIn.T005_mnnyryk = tableIn

                    ' T005mnnyrykDLayerインスタンス生成
                    mnnyrykDLayer = New Global.Cylelix.BRA.Common.Dlayer.T005mnnyrykDLayer("IM01", tran)

                    ' DBのT005_mnnyrykに挿入
                    mnnyrykDLayer.InsertT005mnnyryk(beanIn)

                Next

                ' The delete and every template are committed together. Clearing the variable
                ' keeps the Catch block from rolling back a transaction that is already committed.
                tran.Commit()
                tran = Nothing

            Catch ex As Exception

                ' [デッドロック対応] トランザクションを現在の状態でロールバック
                If (Not tran Is Nothing) Then
                    ' If Rollback itself throws, that exception leaves the Catch block instead and
                    ' the logging below is skipped; Finally still writes METHOD_END.
                    tran.Rollback()
                End If

                ' The empty Then branch lets a BRASystemException fall through to the bare Throw
                ' below, which rethrows it unlogged. Every other exception is logged and replaced,
                ' so that Throw is reached only for BRASystemException.
                If TypeOf ex Is Global.Cylelix.BRA.Common.Common.BRASystemException Then

                Else
                    ' 例外が発生した場合はエラーログを出力して、例外をスロー
                    _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
                    Throw New Global.Cylelix.BRA.Common.Common.BRASystemException("ZZM499E", Nothing)
                End If
                Throw

            Finally

                ' ログ出力(メソッド終了)
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

            End Try

        End Sub

    End Class


End Namespace
