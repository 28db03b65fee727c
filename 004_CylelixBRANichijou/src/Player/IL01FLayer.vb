' Loads and saves the T004_tkyjr rows shown on the IL01 screen. SelectIL01FormData returns the
' rows exactly as SelectT004tkyjr01List produced them. InsertIL01FormData replaces the whole table
' with the caller's list inside one transaction and renumbers Knr_no from 1 in list order.
Imports Cylelix.BRA.Nichijou.Player
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Namespace Player
    ''' <summary>
    ''' 日次提携作業入力情報Flayer層
    ''' </summary>
    ''' <remarks></remarks>
    Public Class IL01FLayer
        ''' <summary>ロガー</summary>
        Dim _logger As BRALogger = New BRALogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
        ''' <summary>
        ''' 日次提携作業入力情報初期表示処理。
        ''' </summary>
        ''' <remarks></remarks>
        Public Function SelectIL01FormData() As List(Of T004_tkyjr)

            'ログの設定
            Const METHOD_NAME As String = NameOf(SelectIL01FormData)

            ' The read uses Nothing as its transaction. A BRASystemException is rethrown, and any
            ' other error is logged and wrapped as "ZZM499E".
            Try
                'MethodStartログの出力
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                'DLayerのインスタンスを生成
                Dim T004tkyjrDLayer As New T004tkyjrDLayer("IL01", Nothing)

                '	画面入力情報一覧を抽出
                Dim T004tkyjrList As List(Of T004_tkyjr) _
                    = T004tkyjrDLayer.SelectT004tkyjr01List.T004_tkyjrlist
                Return T004tkyjrList

            Catch ex As BRASystemException
                'BRASystemExceptionは上位に投げる
                Throw ex
            Catch ex As System.Exception
                'ロギングする
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")

                'メッセージIDをリソースから抽出し、例外をスローする
                Throw New BRASystemException("ZZM499E")
            Finally
                'MethodEndログの出力
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' Callers must pass the full list, because every stored row is deleted first. Rows missing
        ''' from the list no longer exist after the commit.
        ''' </summary>
        Public Sub InsertIL01FormData(t004tkyjrList As List(Of T004_tkyjr))

            'ログの設定
            Const METHOD_NAME As String = NameOf(InsertIL01FormData)

            Dim sqlTransaction As SqlServerCe.SqlCeTransaction = Nothing

            Try
                'MethodStartログの出力
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                ' The delete is committed together with the inserts below, so an empty list leaves
                ' the table empty and a failing insert leaves the stored rows as they were.
                sqlTransaction = DBConnection.BeginTransaction

                Dim T004tkyjrDLayer As T004tkyjrDLayer _
                    = New T004tkyjrDLayer("IL01", sqlTransaction)

                '対象データを全て削除する
                T004tkyjrDLayer.DeleteT004tkyjr03()


                '登録条件を作成
                Dim inputT004tkyjrDLayer As T004tkyjrDLayer_InsertT004tkyjrIn _
                    = New T004tkyjrDLayer_InsertT004tkyjrIn

                'データを全て登録する
                For i As Integer = 0 To t004tkyjrList.Count - 1
                    ' Knr_no comes from the list position, not from the row. A list of three rows
                    ' is stored as 1, 2 and 3 whatever Knr_no they carried, so list order decides
                    ' numbering.
                    Dim t004tkyjrTbl As New T004_tkyjr

                    'テーブルに登録される情報を格納する
                    '表示されている情報と連番を登録する

                    t004tkyjrTbl.Knr_no = i + 1
                    t004tkyjrTbl.Tky_mei = t004tkyjrList(i).Tky_mei
                    t004tkyjrTbl.Krkt_kmk_cd = t004tkyjrList(i).Krkt_kmk_cd
                    t004tkyjrTbl.Krkt_hj_kmk_cd = t004tkyjrList(i).Krkt_hj_kmk_cd
                    t004tkyjrTbl.Kskt_kmk_cd = t004tkyjrList(i).Kskt_kmk_cd
                    t004tkyjrTbl.Kskt_hj_kmk_cd = t004tkyjrList(i).Kskt_hj_kmk_cd

                    ' DateTime.Now is read per row, so rows from one save can carry slightly
                    ' different times. The updater is always UserInfo.UserId, not the row's
                    ' Sishksnusr_mei.
                    t004tkyjrTbl.Sishksn_date = DateTime.Now
                    t004tkyjrTbl.Sishksnusr_mei = UserInfo.UserId
                    inputT004tkyjrDLayer.T004_tkyjr = t004tkyjrTbl

                    'データレイヤーを開く
                    '改めてTransaction設定
                    T004tkyjrDLayer = New T004tkyjrDLayer("IL01", sqlTransaction)
                    ' Each insert uses a new DLayer on the same transaction; the input object is
                    ' reused with its T004_tkyjr replaced.
                    T004tkyjrDLayer.InsertT004tkyjr(inputT004tkyjrDLayer)

                Next

                'コミット
                sqlTransaction.Commit()
                ' The variable is cleared after commit, so the catch finds Nothing and does not
                ' roll back a finished transaction.
                sqlTransaction = Nothing


            Catch brsEx As BRASystemException
                ' Only BRASystemException is handled here. An open transaction is rolled back and
                ' the same exception is rethrown to the caller.
                If sqlTransaction Is Nothing Then

                Else
                    sqlTransaction.Rollback()
                End If
                Throw brsEx
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Sub

    End Class

End Namespace
