' Loads and saves the T003_swkjr rows for the IK01 screen. SelectSwkjrList returns all rows read,
' with Trhkbr_kbn filled from Swk_kbn. UpdateSwkjr replaces the stored rows for one Swk_kbn by
' deleting them and inserting the caller's list inside one transaction. Both methods log start and
' end, pass BRASystemException through and wrap other errors as BRASystemException "ZZM499E".
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Common.Bean

Namespace Flayer
    ''' <summary>
    '''     日次更新画面のFlayer層(IK01)
    ''' </summary>
    ''' <remarks></remarks>
    Public Class IK01FLayer

        ''' <summary>ロガー</summary>
        Private _logger As BRALogger = New BRALogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>
        ''' データを検索し、Tableにセットする。
        ''' </summary>
        ''' <returns>T003_swkjrList</returns>
        Public Function SelectSwkjrList() As List(Of T003_swkjr)

            Const METHOD_NAME As String = NameOf(SelectSwkjrList)

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                ' The read uses Nothing as its transaction, so there is nothing to roll back when
                ' it fails.
                Dim T003swkjrDlayer As New T003swkjrDLayer("IK01", Nothing)
                Dim souMsg As T003swkjrDLayer_SelectT003swkjr01ListOut = T003swkjrDlayer.SelectT003swkjr01List()
                ' Each row gets Trhkbr_kbn set to its own Swk_kbn; for example, a row with Swk_kbn
                ' 2 is returned with Trhkbr_kbn 2. When no rows come back, the loop does nothing
                ' and the list is returned as it came.
                For Each swkjr In souMsg.T003_swkjrlist
                    swkjr.Trhkbr_kbn = swkjr.Swk_kbn
                Next
                Return souMsg.T003_swkjrlist

            Catch ex As BRASystemException
                'BRASystemExceptionは上位に投げる
                Throw
            Catch ex As System.Exception
                'ロギングする
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")

                'メッセージIDをリソースから抽出し、例外をスローする
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        '''     消費税端数処理整理区分変更処理（IK01）
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub UpdateSwkjr(swkKbn As Integer, TblSwkjrList As List(Of T003_swkjr))

            Const METHOD_NAME As String = NameOf(UpdateSwkjr)
            Dim sqlTransaction As System.Data.SqlServerCe.SqlCeTransaction = Nothing

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                '取得したデータに該当するデータを削除し、登録し直す。
                Dim Now As DateTime = DateTime.Now

                '自動コミットオフ
                sqlTransaction = DBConnection.BeginTransaction

                '１．削除処理　
                Dim swkjrDLayer As New T003swkjrDLayer("IK01", sqlTransaction)

                '削除条件情報の作成
                Dim delSwkjrIn As New T003swkjrDLayer_DeleteT003swkjr03In

                ' CByte throws OverflowException for values outside 0 to 255, for example 300. The
                ' transaction is already open, so the catch rolls it back and raises "ZZM499E".
                delSwkjrIn.Swk_kbn = CByte(swkKbn)

                '削除実行
                swkjrDLayer.DeleteT003swkjr03(delSwkjrIn)

                ' The delete is committed together with the inserts below, so an empty list
                ' leaves the division with no templates.

                '２．挿入処理
                Dim swkjrDLayerin As New T003swkjrDLayer_InsertT003swkjrIn

                ' The inserted rows keep their own Swk_kbn. Only the delete uses swkKbn, so each
                ' row is stored under whatever Swk_kbn it carries.
                For i As Integer = 0 To TblSwkjrList.Count - 1
                    Dim swkjrTbl As New T003_swkjr

                    ' A new T003_swkjr is filled field by field for each row. The one insert input
                    ' object is reused, with only its T003_swkjr replaced on each pass.
                    swkjrTbl.Swkjr_no = TblSwkjrList(i).Swkjr_no
                    swkjrTbl.Swkjr_sub_no = TblSwkjrList(i).Swkjr_sub_no
                    swkjrTbl.Kwd_mei = TblSwkjrList(i).Kwd_mei
                    swkjrTbl.Krkt_z_kbn = TblSwkjrList(i).Krkt_z_kbn
                    swkjrTbl.Krkt_kmk_cd = TblSwkjrList(i).Krkt_kmk_cd
                    swkjrTbl.Krkt_hj_kmk_cd = TblSwkjrList(i).Krkt_hj_kmk_cd
                    swkjrTbl.Tky_mei = TblSwkjrList(i).Tky_mei
                    swkjrTbl.Kskt_kmk_cd = TblSwkjrList(i).Kskt_kmk_cd
                    swkjrTbl.Kskt_hj_kmk_cd = TblSwkjrList(i).Kskt_hj_kmk_cd
                    swkjrTbl.Kskt_z_kbn = TblSwkjrList(i).Kskt_z_kbn
                    swkjrTbl.Fkg_kbn = TblSwkjrList(i).Fkg_kbn
                    swkjrTbl.Swk_kbn = TblSwkjrList(i).Swk_kbn
                    swkjrTbl.Swkjr_cnt = TblSwkjrList(i).Swkjr_cnt

                    ' Every inserted row gets the same update time, taken before the transaction
                    ' began.
                    swkjrTbl.Sishksn_date = Now
                    swkjrTbl.Sishksnusr_mei = TblSwkjrList(i).Sishksnusr_mei

                    swkjrDLayerin.T003_swkjr = swkjrTbl

                    ' Every row is inserted in the delete's transaction, so a failing row rolls
                    ' back the whole save and the stored templates stay as they were.
                    swkjrDLayer = New T003swkjrDLayer("IK01", sqlTransaction)

                    'daoが空なので改めてDLayerインスタンス生成

                    swkjrDLayer.InsertT003swkjr(swkjrDLayerin)

                Next

                sqlTransaction.Commit()
                ' Once committed, the variable is cleared, so the catch would find Nothing and
                ' skip Rollback on a finished transaction.
                sqlTransaction = Nothing

            Catch ex As System.Exception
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

    End Class
End Namespace
