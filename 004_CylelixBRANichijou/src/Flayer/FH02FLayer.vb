' Serves the FH02 screen with two lookups of T003_swkjr filtered by Fkg_kbn and Swk_kbn, and an
' update that raises the count on matching rows. The two lookups differ only in which data-layer
' query they call, 02 or 03, and neither passes a transaction. The update selects rows by the
' Swkjr_no and Swk_kbn of the first input row. It then increments Swkjr_cnt and stamps the date
' and user on each selected row, all in one SqlCeTransaction that is rolled back entirely on any
' failure.
Imports System.Data.SqlServerCe
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer

Namespace Flayer
    Public Class FH02FLayer
        ''' <summary>共通ロガー</summary>
        Private _logger As BRALogger

        Public Sub New()
            '初期化
            _logger = New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)
        End Sub

        ''' <summary>
        ''' リストにデータをLoadする
        ''' </summary>
        Public Function SearchSwkJrList1(ByVal fkgKbn As Integer, ByVal swkKbn As Integer) As List(Of T003_swkjr)
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                Dim swkjrDLayer As New T003swkjrDLayer("FH02", Nothing)
                Dim in01 As New T003swkjrDLayer_SelectT003swkjr02ListIn()

                ' Convert.ToByte throws OverflowException for values outside 0 to 255, such as
                ' 256. That exception lands in the general catch and becomes ZZM499E.
                in01.Fkg_kbn = Convert.ToByte(fkgKbn)
                in01.Swk_kbn = Convert.ToByte(swkKbn)
                ' Identical to SearchSwkJrList2 except that it runs query 02 rather than 03.
                Dim out01 As T003swkjrDLayer_SelectT003swkjr02ListOut = swkjrDLayer.SelectT003swkjr02List(in01)


                Return out01.T003_swkjrlist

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
        ''' リストにデータをLoadする
        ''' </summary>
        Public Function SearchSwkJrList2(ByVal fkgKbn As Integer, ByVal swkKbn As Integer) As List(Of T003_swkjr)
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                Dim swkjrDLayer As New T003swkjrDLayer("FH02", Nothing)
                Dim in01 As New T003swkjrDLayer_SelectT003swkjr03ListIn()

                in01.Fkg_kbn = Convert.ToByte(fkgKbn)
                in01.Swk_kbn = Convert.ToByte(swkKbn)
                Dim out01 As T003swkjrDLayer_SelectT003swkjr03ListOut = swkjrDLayer.SelectT003swkjr03List(in01)


                Return out01.T003_swkjrlist

            Catch e As BRASystemException
                Throw
            Catch e As Exception
                _logger.WriteErrorLog(methodName, e, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function


        ''' <summary>
        ''' T003_swkjrに対し，収支科目の紐づけ登録を行う処理
        ''' </summary>
        ''' <param name="TblSwkjrList"></param>
        Public Sub UpdateSwkJrList(ByVal TblSwkjrList As List(Of T003_swkjr))
            Dim methodName As String = MethodBase.GetCurrentMethod().Name                       '自メソッド名
            Dim tran As SqlCeTransaction = Nothing                                              'トランザクション

            Try

                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                '更新日時の取得
                Dim updDateTime As DateTime = DateTime.Now              '更新日付項目
                'トランザクション開始
                tran = DBConnection.BeginTransaction()
                'レイヤーの初期化
                Dim swkjrDLayer As New T003swkjrDLayer("FH02", tran)

                'レイヤーインをセット
                Dim t003swkjrDLayer_Select As New T003swkjrDLayer_SelectT003swkjr06ListIn()

                ' Only the first input row drives the selection: its Swkjr_no and Swk_kbn pick the
                ' rows to update, and the other input rows supply only user names. An empty list
                ' throws here, after the transaction has begun, so it is rolled back and surfaces
                ' as ZZM499E.
                t003swkjrDLayer_Select.Swkjr_no = TblSwkjrList(0).Swkjr_no
                t003swkjrDLayer_Select.Swk_kbn = TblSwkjrList(0).Swk_kbn
                '紐づけされていない行###########################################################################################
                'SELECTを実行する T003_swkjrのレイヤー
                Dim t003swkjrDLayer_SelectT003swkjr06 As T003swkjrDLayer_SelectT003swkjr06ListOut = swkjrDLayer.SelectT003swkjr06List(t003swkjrDLayer_Select)
                ' A Nothing result list means no rows are updated, and the empty transaction is
                ' still committed.
                If t003swkjrDLayer_SelectT003swkjr06.T003_swkjrlist IsNot Nothing Then
                    For Countvar As Integer = 0 To t003swkjrDLayer_SelectT003swkjr06.T003_swkjrlist.Count - 1
                        '紐づけされていない行->>すべて更新##########################################################################
                        Dim t003swkjrDLayer_Update As New T003swkjrDLayer_UpdateT003swkjrIn()
                        Dim updateT003_swkjr As New T003_swkjr()

                        '更新するT003_swkjrBeanをセットする
                        updateT003_swkjr = t003swkjrDLayer_SelectT003swkjr06.T003_swkjrlist(Countvar)
                        ' The counter rises by one per call: a row read with Swkjr_cnt 3 is
                        ' written back as 4.
                        updateT003_swkjr.Swkjr_cnt = 1 + updateT003_swkjr.Swkjr_cnt
                        updateT003_swkjr.Sishksn_date = updDateTime
                        ' The user name comes from the input row at the same position as the
                        ' selected row. When the query returns more rows than the input list
                        ' holds, the last input row supplies it.
                        updateT003_swkjr.Sishksnusr_mei = TblSwkjrList(Math.Min(Countvar, TblSwkjrList.Count - 1)).Sishksnusr_mei

                        'パラメータセット
                        t003swkjrDLayer_Update.T003_swkjr = updateT003_swkjr

                        'UpdateT003swkjr実行
                        swkjrDLayer.UpdateT003swkjr(t003swkjrDLayer_Update)
                    Next
                End If
                'コミット
                tran.Commit()

            Catch e As Exception
                'ロールバック
                If tran IsNot Nothing Then
                    ' The rollback discards every update already sent in this call, so a failure
                    ' on the second row also leaves the first row's count unchanged.
                    tran.Rollback()
                End If
                ' A BRASystemException passes through untouched after the rollback; any other
                ' error is logged with ZZM499E and replaced.
                If TypeOf e Is BRASystemException Then
                    Throw
                Else
                    _logger.WriteErrorLog(methodName, e, "ZZM499E", Nothing)
                    Throw New BRASystemException("ZZM499E", Nothing)
                End If
            Finally
                ' Logged on every exit path, matching the METHOD_START entry above.
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
    End Class
End Namespace
