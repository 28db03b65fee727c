' Serves the BI02 menu input: SearchMenuInputList loads the T005_mnnyryk list for the first
' display, and UpdateMenuInput saves the edited company record and registers the entered T001_swk
' rows. The save opens one SQL Server Compact transaction, updates T000_khnjh first and then
' passes the swk rows to NichijouCommonFLayer.TourokuSwkShori on that same transaction, so both
' writes commit or roll back together. Both methods log start and end and convert unexpected
' exceptions into BRASystemException "ZZM499E".
Imports Cylelix.BRA.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Common.Bean

Namespace Flayer

    ''' <summary>
    ''' BI02 F層クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class BI02Flayer

        Dim _logger As New BRALogger(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)

        ''' <summary>
        ''' メニュー入力初期表示処理
        ''' </summary>
        ''' <remarks></remarks>
        Public Function SearchMenuInputList() As Generic.List(Of T005_mnnyryk)
            Dim methodName As String = Reflection.MethodBase.GetCurrentMethod.Name
            Try
                ' ログ 開始
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' D層用のインスタンスを生成する
                Dim mnnyrykDLayer As New T005mnnyrykDLayer("BI02", Nothing)
                ' T005mnnyrykDLayer.SelectT005mnnyryk01Listメソッドをコール
                Dim mnnyrykDLayerOut As T005mnnyrykDLayer_SelectT005mnnyryk01ListOut = mnnyrykDLayer.SelectT005mnnyryk01List()

                ' 戻り値作成
                Dim result As New Generic.List(Of T005_mnnyryk)
                ' The list object produced by the D layer is handed to the caller as is.
                result = mnnyrykDLayerOut.T005_mnnyryklist

                Return result

            Catch exSys As BRASystemException
                Throw
                ' エラーログ
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                ' ログ 終了
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' メニュー入力 更新系処理
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub UpdateMenuInput(ByVal knjkmkTblList As List(Of T002_knjkmk), _
                                    ByVal khnjhTbl As T000_khnjh, _
                                    ByVal swkList As List(Of T001_swk))

            Dim methodName As String = Reflection.MethodBase.GetCurrentMethod.Name
            Dim sdfDbTransaction As System.Data.SqlServerCe.SqlCeTransaction = Nothing
            ' khnjhTbl and swkList are used without a Nothing check. A Nothing value fails inside
            ' this Try, which leads to a rollback and a "ZZM499E" error.
            Try
                ' ログ 開始
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' One timestamp is shared by the company record and every swk row, so all rows
                ' from one save carry the same update time.
                Dim nowDateTime As DateTime = DateTime.Now()
                ' SDFトランザクション開始
                sdfDbTransaction = DBConnection.BeginTransaction()

                ''----------------------------------------------------------
                ''  TBL更新処理
                ''----------------------------------------------------------
                ' T000khnjhDLayer_UpdateT000khnjhInインスタンス生成
                Dim khnjhUpdateIn As New T000khnjhDLayer_UpdateT000khnjhIn()
                ' T000khnjhDLayer インスタンス生成
                Dim khnjhDLayer As New T000khnjhDLayer("BI02", sdfDbTransaction)
                ' 更新処理時間を設定
                khnjhTbl.Sishksn_date = nowDateTime
                ' 更新者を設定
                khnjhTbl.Sishksnusr_mei = UserInfo.UserId
                ' TBLに更新処理用データをセット
                khnjhUpdateIn.T000_khnjh = khnjhTbl
                ' 会社情報テーブル更新処理コール
                khnjhDLayer.UpdateT000khnjh(khnjhUpdateIn)

                ''----------------------------------------------------------
                ''  スワップ処理
                ''----------------------------------------------------------
                Dim commonFLayer As New NichijouCommonFLayer
                ' 更新データの設定
                For index As Integer = 0 To swkList.Count - 1
                    ' The caller's swk objects, like khnjhTbl above, are changed in place. They
                    ' keep the stamped time and user even if the transaction is later rolled back.
                    swkList.Item(index).Sishksn_date = nowDateTime
                    swkList.Item(index).Sishksnusr_mei = UserInfo.UserId
                Next
                ' スワップテーブルに入力データ登録
                commonFLayer.TourokuSwkShori("BI02", swkList, sdfDbTransaction)

                'SDFテーブル更新をコミット
                sdfDbTransaction.Commit()
                ' 例外が発生した時の処理
            Catch ex As Exception
                ' Rolls back only when BeginTransaction succeeded and assigned the transaction.
                If Not sdfDbTransaction Is Nothing Then
                    sdfDbTransaction.Rollback()
                End If
                ' D層以外で発生したExceptionはログを出力してシステムエラーをスロー
                If (Not TypeOf ex Is BRASystemException) Then
                    _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                    Throw New BRASystemException("ZZM499E")
                End If
                ' D層で発生したExceptionはそのままスロー
                Throw
            Finally
                ' ログ 終了
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Sub

    End Class
End Namespace
