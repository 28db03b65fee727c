' Backs the II01 screen's input lock settings. SearchNyryklockList loads the stored T009_nyryklock
' row for display. UpdateNyryklockKhnjh replaces that row and updates Krkszm_flg in T000_khnjh
' within one transaction. The replace deletes the stored T009 rows and inserts one new row built
' from the caller's values, and both tables receive the same update time. The search alone raises
' a business exception on an empty table and passes it to the caller unwrapped.
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Common.Bean

Namespace Flayer
    ''' <summary>
    '''     日次更新画面のFlayer層(II01)
    ''' </summary>
    ''' <remarks></remarks>
    Public Class II01FLayer

        ''' <summary>ロガー</summary>
        Private _logger As BRALogger = New BRALogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>
        ''' Returns only the first row read; any further rows in T009 are ignored.
        ''' </summary>
        Public Function SearchNyryklockList() As T009_nyryklock

            Const METHOD_NAME As String = NameOf(SearchNyryklockList)

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                Dim T009nyryklockDLayer As New T009nyryklockDLayer("II01", Nothing)
                Dim Out As T009nyryklockDLayer_SelectT009nyryklock01ListOut = T009nyryklockDLayer.SelectT009nyryklock01List()

                ' An empty table is treated as a business error. "AZM025E" is written to the info
                ' log and thrown as BRAApplicationException, which the first catch below rethrows
                ' instead of wrapping as "ZZM499E".
                If Out.T009_nyryklocklist.Count = 0 Then
                    'テーブルにデータが存在しない場合

                    'ワーニングログの出力
                    _logger.WriteInfoLog(METHOD_NAME, "AZM025E")

                    'テーブルにデータがありません。入力内容を確認してください。
                    Throw New BRAApplicationException("AZM025E")
                End If
                Dim TblNyryk As T009_nyryklock
                TblNyryk = Out.T009_nyryklocklist(0)

                Return TblNyryk

            Catch brbEx As BRAApplicationException
                '業務例外の場合
                Throw
            Catch brsEx As BRASystemException
                'システム例外の場合
                Throw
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
        '''     入力ロック変更処理（II01）
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub UpdateNyryklockKhnjh(nyryklockTbl As T009_nyryklock, khnjhTbl As T000_khnjh)

            Const METHOD_NAME As String = NameOf(UpdateNyryklockKhnjh)
            Dim sqlTransacition As SqlServerCe.SqlCeTransaction = Nothing

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                Dim Now As DateTime = DateTime.Now

                ' Opened before the T000 read, so the delete, the insert and the T000 update all
                ' commit or roll back as one unit.
                sqlTransacition = DBConnection.BeginTransaction

                'T000_khnjh を取得する


                Dim T000khnjhDLayer As New T000khnjhDLayer("II01", sqlTransacition)

                Dim SourceKhnjh As New T000khnjhDLayer_SelectT000khnjh01ListOut
                Dim TblKhnjh As New T000_khnjh

                SourceKhnjh = T000khnjhDLayer.SelectT000khnjh01List
                ' T000_khnjh is read before T009 is touched. An empty T000 table makes this index
                ' throw before the delete runs, and the catch rolls back.
                TblKhnjh = SourceKhnjh.T000_khnjhlist(0)

                Dim TblNyryklock As New T009_nyryklock


                '入力ロック情報設定処理
                Dim inNyryklock As New T009nyryklockDLayer_InsertT009nyryklockIn


                ' The delete below takes no conditions. Because the insert runs in the same
                ' transaction, a failure between them cannot leave T009 committed as empty.
                Dim nyryklock_DLayer As New T009nyryklockDLayer("II01", sqlTransacition)
                '①削除処理
                '②入力ロック情報登録
                '旧データ削除

                nyryklock_DLayer.DeleteT009nyryklock()

                '情報を取得、格納
                TblNyryklock.Nyryklock_flg = nyryklockTbl.Nyryklock_flg
                ' The flag, the three start/end date pairs and the updater name are copied one by
                ' one; any other field of the input is not stored.
                TblNyryklock.Kkn1end_date = nyryklockTbl.Kkn1end_date
                TblNyryklock.Kkn1str_date = nyryklockTbl.Kkn1str_date
                TblNyryklock.Kkn2end_date = nyryklockTbl.Kkn2end_date
                TblNyryklock.Kkn2str_date = nyryklockTbl.Kkn2str_date
                TblNyryklock.Kkn3end_date = nyryklockTbl.Kkn3end_date
                TblNyryklock.Kkn3str_date = nyryklockTbl.Kkn3str_date
                ' This uses the same Now as the T000 update below, so both tables carry identical
                ' update times.
                TblNyryklock.Sishksn_date = Now
                TblNyryklock.Sishksnusr_mei = nyryklockTbl.Sishksnusr_mei

                inNyryklock.T009_nyryklock = TblNyryklock

                '入力ロック情報の登録
                nyryklock_DLayer.InsertT009nyryklock(inNyryklock)

                'フラグを更新
                TblKhnjh.Krkszm_flg = khnjhTbl.Krkszm_flg

                TblKhnjh.Sishksn_date = Now
                TblKhnjh.Sishksnusr_mei = khnjhTbl.Sishksnusr_mei

                Dim inUpdK As New T000khnjhDLayer_UpdateT000khnjhIn

                inUpdK.T000_khnjh = TblKhnjh
                T000khnjhDLayer.UpdateT000khnjh(inUpdK)

                sqlTransacition.Commit()

            Catch ex As System.Exception
                ' In this method a BRAApplicationException from any step is also wrapped as
                ' "ZZM499E", since only BRASystemException passes through unchanged.
                If sqlTransacition Is Nothing Then

                Else
                    sqlTransacition.Rollback()
                End If
                If TypeOf ex Is BRASystemException Then
                    'BRASystemExceptionは上位に投げる
                    Throw
                Else
                    'ロギングする
                    _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")

                    'メッセージIDをリソースから抽出し、例外をスローする
                    Throw New BRASystemException("ZZM499E")
                End If
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Sub
    End Class
End Namespace
