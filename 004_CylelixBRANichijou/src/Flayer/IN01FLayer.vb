' Reads and rewrites the account apportionment settings stored in T008_kjbn for the IN01 screen.
' SearchKjAnbnList returns the list carried by the output of SelectT008kjbn02List, with no
' transaction passed to the data layer. InsertKjAnbn opens a transaction on the shared
' DBConnection, runs DeleteT008kjbn1, inserts one row per list item and commits. Both methods log
' start and end through _logger and rethrow a BRASystemException unlogged. Any other exception is
' logged and then replaced by a BRASystemException coded ZZM499E.
Imports System.Data.SqlServerCe

Namespace Flayer

    Public Class IN01FLayer

        '''ログ出力クラスを定義
        Private _logger As New Cylelix.BRA.Common.Common.BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>
        ''' 勘定案分一覧の取得
        ''' </summary>
        ''' <returns>勘定案分一覧の情報</returns>
        ''' <remarks></remarks>
        Public Function SearchKjAnbnList() As List(Of Cylelix.BRA.Common.Common.T008_kjbn)

            ' ログ出力メソッド名宣言
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                ' ログ出力(メソッド開始)
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

                ''　勘定案分一覧取得
                'データレイヤの準備

                Dim dlayer_T008mnnyryk As New Cylelix.BRA.Common.Dlayer.T008kjbnDLayer("IN01", Nothing)

                ' Typed explicitly as the select output bean; the method returns its T008_kjbnlist
                ' property.
                Dim TableOut_T008_mnnyryk As Global.Cylelix.BRA.Common.Common.Bean.T008kjbnDLayer_SelectT008kjbn02ListOut

                TableOut_T008_mnnyryk = dlayer_T008mnnyryk.SelectT008kjbn02List()

                '勘定案分一覧取得の戻り値にレイヤーで取得した値を代入

                Dim Result As New List(Of Cylelix.BRA.Common.Common.T008_kjbn)

                ' The empty list created above is replaced, so the caller receives the object held
                ' in T008_kjbnlist.
                Result = TableOut_T008_mnnyryk.T008_kjbnlist

                Return Result

            Catch ex As Global.Cylelix.BRA.Common.Common.BRASystemException

                '業務エラーは、ログ出力しないで再スロー
                Throw ex

            Catch ex As Exception

                ' 例外が発生した場合はエラーログを出力して、例外をスロー
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E", Nothing)
                ' The original exception goes only to the log; the caller gets just the code
                ' ZZM499E.
                Throw New Global.Cylelix.BRA.Common.Common.BRASystemException("ZZM499E", Nothing)

            Finally
                ' ログ出力(メソッド終了)
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END", Nothing, Nothing)

            End Try
        End Function

        ''' <summary>
        ''' 勘定案分情報を挿入
        ''' </summary>
        ''' <param name="KjbnTbl">科目案分情報 </param>
        ''' <remarks></remarks>
        Public Sub InsertKjAnbn(ByVal KjbnTbl As List(Of Global.Cylelix.BRA.Common.Common.T008_kjbn))

            ' ログ出力メソッド名宣言
            Dim METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            ' Kept outside the Try so the Catch can roll it back. It is Nothing if
            ' BeginTransaction fails, and is set back to Nothing after a successful commit.
            Dim tran As SqlCeTransaction = Nothing

            Try
                ' ログ出力(メソッド開始)
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START", Nothing, Nothing)

                Dim beanIn As Global.Cylelix.BRA.Common.Common.Bean.T008kjbnDLayer_InsertT008kjbnIn
                Dim tableIn As Global.Cylelix.BRA.Common.Common.T008_kjbn

                ' Reassigned to a new instance for each row, always with the same tran, so the
                ' delete and every insert share one transaction.
                Dim kjbnDLayer As Global.Cylelix.BRA.Common.Dlayer.T008kjbnDLayer

                '現在の日時を取得()
                Dim dt As DateTime = DateTime.Now()

                'トランザクション開始
                tran = Global.Cylelix.BRA.Common.Common.DBConnection.BeginTransaction()

                ' 科目案分のDLayerインスタンス生成
                kjbnDLayer = New Global.Cylelix.BRA.Common.Dlayer.T008kjbnDLayer("IN01", tran)

                '勘定案分を削除する
                kjbnDLayer.DeleteT008kjbn1()

                ' The delete is committed only with the inserts below. A failure partway through,
                ' or a Nothing list, rolls back the delete as well; an empty list leaves the table
                ' empty.

                'kjbnTbl分ループを繰り返す
                For n As Integer = 0 To KjbnTbl.Count - 1

                    'Beanクラスのインスタンス生成
                    beanIn = New Global.Cylelix.BRA.Common.Common.Bean.T008kjbnDLayer_InsertT008kjbnIn

                    'テーブルの値を詰める
                    tableIn = New Global.Cylelix.BRA.Common.Common.T008_kjbn

                    ' Each item is copied field by field into a new T008_kjbn, and properties not
                    ' assigned here are not saved. For example, two items give two InsertT008kjbn
                    ' calls, at n = 0 and n = 1.
                    tableIn.Kjanbknr_no = KjbnTbl(n).Kjanbknr_no
                    tableIn.Kmk_cd = KjbnTbl(n).Kmk_cd              '科目コード
                    tableIn.Hj_kmk_cd = KjbnTbl(n).Hj_kmk_cd        '補助科目コード
                    tableIn.Kjbn_ps_su = KjbnTbl(n).Kjbn_ps_su
                    tableIn.Kjbn_bs__su = KjbnTbl(n).Kjbn_bs__su
                    tableIn.Kjbn_bb_su = KjbnTbl(n).Kjbn_bb_su

                    tableIn.Anbn_kbn = KjbnTbl(n).Anbn_kbn           '案分区分

                    tableIn.Swk_kjbn_flg = KjbnTbl(n).Swk_kjbn_flg

                    ' dt is read once before the transaction starts, so every row inserted by one
                    ' call carries the same creation time whatever the items held.
                    tableIn.Sishksn_date = dt                       '仕訳作成日付

                    tableIn.Sishksnusr_mei = KjbnTbl(n).Sishksnusr_mei '仕訳作成者名

                    'Beanクラスにテーブルクラスを指定
                    beanIn.T008_kjbn = tableIn

                    ' 科目案分インスタンス生成
                    kjbnDLayer = New Global.Cylelix.BRA.Common.Dlayer.T008kjbnDLayer("IN01", tran)

                    ' DBのT008_kjbnに挿入
                    kjbnDLayer.InsertT008kjbn(beanIn)

                Next

                ' The delete and every setting are committed together. Clearing the variable keeps
                ' the Catch block from rolling back a transaction that is already committed.
                tran.Commit()
                tran = Nothing

            Catch ex As Exception

                ' [デッドロック対応] トランザクションを現在の状態でロールバック
                If (Not tran Is Nothing) Then
                    ' A failure in Rollback propagates from here and skips the logging below;
                    ' Finally still writes METHOD_END.
                    tran.Rollback()
                End If

                ' A BRASystemException falls through the empty branch to the bare Throw, which
                ' rethrows it with its stack intact. Any other exception leaves through the new
                ' BRASystemException, so the bare Throw serves only the first case.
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
