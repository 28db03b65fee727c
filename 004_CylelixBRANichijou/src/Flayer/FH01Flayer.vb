' Reads and inserts T003_swkjr rows for the FH01 screen through T003swkjrDLayer. The read runs
' without a transaction and returns the layer's list as it is. The insert copies each incoming row
' into a new bean and writes all of them inside one SqlCeTransaction, so the batch is committed or
' rolled back as a whole. Both methods log their start and end. Each turns any exception that is
' not already a BRASystemException into one with code ZZM499E after logging it.
Imports System.Reflection
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Flayer
    Public Class FH01Flayer
        ''' <summary>共通ロガー</summary>
        Private _logger As BRALogger

        Public Sub New()
            '初期化
            _logger = New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)
        End Sub

        ''' <summary>
        ''' T003_swkjr(収支科目情報テーブル)をSELECTする
        ''' </summary>
        Public Function SelectFH01FormData() As List(Of T003_swkjr)
            Dim swkjrDLayer As T003swkjrDLayer
            Dim methodName As String = MethodBase.GetCurrentMethod().Name                       '自メソッド名

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                'データリスト宣言
                Dim dtT003_swkjr As New List(Of T003_swkjr)
                Dim selectListOut As New T003swkjrDLayer_SelectT003swkjr01ListOut()

                'レイヤーの初期化
                swkjrDLayer = New T003swkjrDLayer("FH01", Nothing)

                'T003_swkjrをSELECTする
                selectListOut = swkjrDLayer.SelectT003swkjr01List()
                ' The list is returned exactly as the layer's output holds it; this method neither
                ' filters nor copies it.
                dtT003_swkjr = selectListOut.T003_swkjrlist

                Return dtT003_swkjr
            Catch e As BRASystemException
                Throw e
            Catch e As Exception
                _logger.WriteErrorLog(methodName, e, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function


        ''' <summary>
        ''' T003_swkjr(収支科目情報テーブル)をINSERTする
        ''' </summary>
        Public Sub InsertFH01FormData(ByVal swkjrTbl As List(Of T003_swkjr))
            Dim methodName As String = MethodBase.GetCurrentMethod().Name                       '自メソッド名
            Dim tran As SqlCeTransaction = Nothing                                              'トランザクション
            Try

                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                'トランザクション開始
                tran = DBConnection.BeginTransaction()

                'レイヤーの初期化
                Dim swkjrDLayer As New T003swkjrDLayer("FH01", tran)
                'レイヤーの初期化
                Dim t003swkjrDLayer_Insert As New T003swkjrDLayer_InsertT003swkjrIn()
                Dim insertT003_swkjr As T003_swkjr
                ' Taken once before the loop, so every inserted row gets the same Sishksn_date,
                ' whatever value the caller put in that field.
                Dim todayDate As DateTime = DateTime.Now

                ' An empty list skips the loop and commits an empty transaction. A Nothing list
                ' fails on Count, which is caught below, rolled back and rethrown as ZZM499E.
                For count As Integer = 0 To swkjrTbl.Count - 1

                    'レイヤーの初期化
                    t003swkjrDLayer_Insert = New T003swkjrDLayer_InsertT003swkjrIn()
                    ' A new bean for each row leaves the caller's objects untouched. Only the
                    ' fields listed below are copied, so any other field keeps the new bean's
                    ' default value.
                    insertT003_swkjr = New T003_swkjr()

                    '登録するT003_swkjrBeanをセットする
                    insertT003_swkjr.Swkjr_no = swkjrTbl(count).Swkjr_no
                    insertT003_swkjr.Swkjr_sub_no = swkjrTbl(count).Swkjr_sub_no
                    insertT003_swkjr.Kwd_mei = swkjrTbl(count).Kwd_mei
                    insertT003_swkjr.Krkt_z_kbn = swkjrTbl(count).Krkt_z_kbn
                    insertT003_swkjr.Krkt_kmk_cd = swkjrTbl(count).Krkt_kmk_cd
                    insertT003_swkjr.Krkt_hj_kmk_cd = swkjrTbl(count).Krkt_hj_kmk_cd
                    insertT003_swkjr.Tky_mei = swkjrTbl(count).Tky_mei
                    insertT003_swkjr.Kskt_kmk_cd = swkjrTbl(count).Kskt_kmk_cd
                    insertT003_swkjr.Kskt_hj_kmk_cd = swkjrTbl(count).Kskt_hj_kmk_cd
                    insertT003_swkjr.Kskt_z_kbn = swkjrTbl(count).Kskt_z_kbn
                    insertT003_swkjr.Fkg_kbn = swkjrTbl(count).Fkg_kbn
                    insertT003_swkjr.Swk_kbn = swkjrTbl(count).Swk_kbn
                    insertT003_swkjr.Swkjr_cnt = swkjrTbl(count).Swkjr_cnt
                    insertT003_swkjr.Sishksn_date = todayDate
                    insertT003_swkjr.Sishksnusr_mei = swkjrTbl(count).Sishksnusr_mei

                    'パラメータセット
                    t003swkjrDLayer_Insert.T003_swkjr = insertT003_swkjr

                    'InsertT003swkjr実行
                    swkjrDLayer.InsertT003swkjr(t003swkjrDLayer_Insert)
                Next

                'コミット
                tran.Commit()

            Catch e As Exception
                'ロールバック
                If tran IsNot Nothing Then
                    ' The rollback undoes every insert already issued in this call, so a failure
                    ' on row 3 of 5 leaves none of the 5 rows in the table.
                    tran.Rollback()
                End If
                ' Checking the type here keeps the rollback in one place for both kinds of
                ' exception. A BRASystemException is rethrown unchanged; any other is logged and
                ' wrapped.
                If TypeOf e Is BRASystemException Then
                    Throw
                Else
                    _logger.WriteErrorLog(methodName, e, "ZZM499E", Nothing)
                    Throw New BRASystemException("ZZM499E", Nothing)
                End If
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

    End Class
End Namespace
