Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common

Namespace Flayer

Partial Public Class AB03FLayer

    ''' <summary>
    ''' 科目に最初の補助科目を作成したとき、補助科目なしでその科目を使っている
    ''' 仕訳・仕訳事例・摘要辞書・家事按分を新しい補助科目に付け替える。
    ''' </summary>
    ''' <param name="kmkCd">科目コード</param>
    ''' <param name="hjKmkCd">新しい補助科目コード</param>
    ''' <param name="kmkMei">新しい補助科目名称</param>
    ''' <param name="tran">補助科目の登録と同じトランザクション</param>
    ''' <remarks></remarks>
    Private Sub UpdateOtherTbls(ByVal kmkCd As String, ByVal hjKmkCd As String, ByVal kmkMei As String, ByVal tran As SqlCeTransaction)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Each statement fills the sub-account only where the account matches and the
            ' sub-account holds the three-space blank code. Rows that already carry a sub-account
            ' are left alone. The krkt_ and kskt_ columns are updated by separate statements, so a
            ' row using the account in both pairs gets both filled.
            Dim sqls As String() = {
                "UPDATE T001_swk SET krkt_hj_kmk_cd = @hj WHERE krkt_kmk_cd = @kmk AND krkt_hj_kmk_cd = '   '",
                "UPDATE T001_swk SET kskt_hj_kmk_cd = @hj WHERE kskt_kmk_cd = @kmk AND kskt_hj_kmk_cd = '   '",
                "UPDATE T003_swkjr SET krkt_hj_kmk_cd = @hj WHERE krkt_kmk_cd = @kmk AND krkt_hj_kmk_cd = '   '",
                "UPDATE T003_swkjr SET kskt_hj_kmk_cd = @hj WHERE kskt_kmk_cd = @kmk AND kskt_hj_kmk_cd = '   '",
                "UPDATE T004_tkyjr SET krkt_hj_kmk_cd = @hj WHERE krkt_kmk_cd = @kmk AND krkt_hj_kmk_cd = '   '",
                "UPDATE T004_tkyjr SET kskt_hj_kmk_cd = @hj WHERE kskt_kmk_cd = @kmk AND kskt_hj_kmk_cd = '   '",
                "UPDATE T008_kjbn SET hj_kmk_cd = @hj WHERE kmk_cd = @kmk AND hj_kmk_cd = '   '"}

            For Each sql As String In sqls
                ' Each command is bound to the caller's transaction. The seven updates therefore
                ' commit or roll back together with the sub-account registration.
                Using cmd As SqlCeCommand = tran.Connection.CreateCommand()
                    cmd.Transaction = tran
                    cmd.CommandText = sql
                    cmd.Parameters.AddWithValue("@hj", hjKmkCd)
                    cmd.Parameters.AddWithValue("@kmk", kmkCd)
                    ' Zero affected rows is normal and the loop continues. If one statement
                    ' throws, the remaining ones are skipped and the caller, which owns the
                    ' transaction, receives the exception.
                    cmd.ExecuteNonQuery()
                End Using
            Next
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

End Class

End Namespace
