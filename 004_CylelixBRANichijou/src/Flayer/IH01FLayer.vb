' Backs the IH01 screen. It saves the Kaikkknstr_date and Kaikkknend_date values into the
' T000_khnjh row and offers two read-only row counts. UpdateKhnjh reads, modifies and writes back
' the stored row inside its own transaction. SelectSwkCnt and SelectGnkSsnCnt read without a
' transaction and return only how many rows their query produced. Every method logs start and end,
' passes BRASystemException through and wraps any other error as BRASystemException "ZZM499E".
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Common.Bean

Namespace Flayer
    ''' <summary>
    '''     日次更新画面のFlayer層(IH01)
    ''' </summary>
    ''' <remarks></remarks>
    Public Class IH01FLayer

        ''' <summary>ロガー</summary>
        Private _logger As BRALogger = New BRALogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)


        ''' <summary>
        '''     T000_khnjh の更新
        ''' </summary>
        ''' <remarks></remarks>

        Public Sub UpdateKhnjh(khnjhTbl As T000_khnjh)

            Const METHOD_NAME As String = NameOf(UpdateKhnjh)
            Dim sqlTransaction As SqlServerCe.SqlCeTransaction = Nothing
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                Dim Now As DateTime = DateTime.Now
                ' Opened before the read, so the select and the update commit or roll back
                ' together.
                sqlTransaction = DBConnection.BeginTransaction

                Dim T000KhnjhDlayer As New T000khnjhDLayer("IH01", sqlTransaction)
                Dim tKhnjhout As T000khnjhDLayer_SelectT000khnjh01ListOut = T000KhnjhDlayer.SelectT000khnjh01List
                Dim T000KhnjhList As List(Of T000_khnjh) = tKhnjhout.T000_khnjhlist
                Dim T000khnjhDLayer_In As New T000khnjhDLayer_UpdateT000khnjhIn
                Dim Tbl As T000_khnjh
                ' Only the first stored row is changed. An empty table makes this index throw,
                ' which ends in a rollback and "ZZM499E".
                Tbl = T000KhnjhList(0)
                ' Only the two dates and the updater fields change; every other value read is
                ' written back as stored.
                Tbl.Kaikkknstr_date = khnjhTbl.Kaikkknstr_date
                Tbl.Kaikkknend_date = khnjhTbl.Kaikkknend_date
                Tbl.Sishksn_date = Now
                Tbl.Sishksnusr_mei = khnjhTbl.Sishksnusr_mei
                T000khnjhDLayer_In.T000_khnjh = Tbl
                T000KhnjhDlayer.UpdateT000khnjh(T000khnjhDLayer_In)
                sqlTransaction.Commit()
            Catch ex As System.Exception
                ' Rollback is skipped when BeginTransaction itself failed, because the variable is
                ' then still Nothing.
                If sqlTransaction Is Nothing Then

                Else
                    sqlTransaction.Rollback()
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

        ''' <summary>
        '''     事業年度変更処理（IH01）
        ''' </summary>
        ''' <remarks></remarks>
        Public Function SelectSwkCnt(kaikkknstrDate As DateTime, kaikkknendDate As DateTime) As Integer

            'ログの設定
            Const METHOD_NAME As String = NameOf(SelectSwkCnt)

            ' The DLayer below gets Nothing as its transaction, so this count is read outside any
            ' transaction and nothing needs rolling back on error.
            Try
                'MethodStartログの出力
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                ' The two dates are passed as Denp_date1 and Denp_date2. How they bound the search
                ' is decided inside SelectT001swk01List, not here.
                Dim inT001swkDLayer As New T001swkDLayer_SelectT001swk01ListIn
                '　検索条件に開始年月日をセット
                inT001swkDLayer.Denp_date1 = kaikkknstrDate
                '　検索条件に終了年月日をセット
                inT001swkDLayer.Denp_date2 = kaikkknendDate


                'DLayerのインスタンスを生成
                Dim T001swkDLayer As New T001swkDLayer("IH01", Nothing)

                '処理済を抽出
                Dim outT001swkTbl As T001swkDLayer_SelectT001swk01ListOut _
                = T001swkDLayer.SelectT001swk01List(inT001swkDLayer)

                ' The result is just the number of rows returned, for example 0 when the query
                ' finds none. The rows themselves are not used further.
                Dim cnt As Integer = outT001swkTbl.T001_swklist.Count

                Return cnt

            Catch ex As BRASystemException
                'BRASystemExceptionは上位に投げる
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
        '''     月次処理件数（月次指定科目集計結果ファイル(T114_gnkssn)レコード件数）
        ''' </summary>
        ''' <returns>処理済み件数</returns>
        ''' <remarks></remarks>
        Public Function SelectGnkSsnCnt() As Integer

            'ログの設定
            Const METHOD_NAME As String = NameOf(SelectGnkSsnCnt)

            ' Like SelectSwkCnt, this reads with Nothing as the transaction and wraps errors other
            ' than BRASystemException as "ZZM499E".
            Try
                'MethodStartログの出力
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")


                'DLayerのインスタンスを生成
                Dim T114gnkssnDlayer As New T114gnkssnDlayer("IH01", Nothing)

                '指定科目抽出
                Dim determinationSupNoFileTbl As T114gnkssnDlayer_SelectT114gnkssn01ListOut _
                    = T114gnkssnDlayer.SelectT114gnkssn01List

                ' No search input is passed, so the count depends only on what
                ' SelectT114gnkssn01List returns from the table's current content.
                Dim cnt As Integer = determinationSupNoFileTbl.T114_gnkssnlist.Count

                Return cnt

            Catch ex As BRASystemException
                'BRASystemExceptionは上位に投げる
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


    End Class
End Namespace
