Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T001_swk のD層
    ''' </summary>
    Public Class T001swkDLayer
        Inherits DLayerBase(Of T001_swk)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' As in the other D layers, the screen ID and optional transaction are only forwarded
            ' to the base class, and this class keeps no state of its own.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 会計年度・伝票主番号・伝票副番号で特定した仕訳を削除する
        ''' </summary>
        Public Sub DeleteT001swk(ByVal p As T001swkDLayer_DeleteT001swkIn)
            ' Eq receives the column names as one comma-separated string followed by the values in
            ' the same positions, so KAIK_NEND pairs with Kaik_nend, DNPY_MAIN_NO with
            ' Dnpy_main_no and DNPY_SUB_NO with Dnpy_sub_no; reordering either side would compare
            ' the wrong columns.
            Dim w = Eq("Kaik_nend, Dnpy_main_no, Dnpy_sub_no", p.KAIK_NEND, p.DNPY_MAIN_NO, p.DNPY_SUB_NO)
            ' Every row that matches all three values is removed, not just the first one found.
            DeleteWhere(w.Item1, w.Item2)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT001swk(ByVal p As T001swkDLayer_InsertT001swkIn)
            InsertEntity(p.T001_swk)
        End Sub

        ''' <summary>
        ''' 伝票日付が Denp_date1 ～ Denp_date2 の仕訳を日付・伝票番号順に取得する
        ''' </summary>
        Public Function SelectT001swk01List(ByVal p As T001swkDLayer_SelectT001swk01ListIn) As T001swkDLayer_SelectT001swk01ListOut
            ' Both bounds are inclusive and the array order fixes @p0 as the lower bound and @p1
            ' as the upper, so passing the same value for both returns only rows whose Denp_date
            ' equals it, and a Denp_date1 later than Denp_date2 matches nothing.
            Return New T001swkDLayer_SelectT001swk01ListOut With {.T001_swklist = SelectList("Denp_date >= @p0 AND Denp_date <= @p1", "Denp_date, Dnpy_main_no, Dnpy_sub_no", {p.Denp_date1, p.Denp_date2})}
        End Function

        ''' <summary>
        ''' 全件を取得する（Denp_date, Dnpy_main_no, Dnpy_sub_no 順）
        ''' </summary>
        Public Function SelectT001swk04List() As T001swkDLayer_SelectT001swk04ListOut
            ' Uses the same order string as SelectT001swk01List, so the unfiltered list and the
            ' date-range list come back in the same sequence.
            Return New T001swkDLayer_SelectT001swk04ListOut With {.T001_swklist = SelectList(Nothing, "Denp_date, Dnpy_main_no, Dnpy_sub_no", Nothing)}
        End Function

        ''' <summary>
        ''' 会計年度・伝票主番号が一致する仕訳を伝票副番号順に取得する
        ''' </summary>
        Public Function SelectT001swk06List(ByVal p As T001swkDLayer_SelectT001swk06ListIn) As T001swkDLayer_SelectT001swk06ListOut
            Dim w = Eq("Kaik_nend, Dnpy_main_no", p.Kaik_nend, p.Dnpy_main_no)
            ' Ordering by Dnpy_sub_no alone is enough because the year and main number are already
            ' fixed by the condition.
            Return New T001swkDLayer_SelectT001swk06ListOut With {.T001_swklist = SelectList(w.Item1, "Dnpy_sub_no", w.Item2)}
        End Function

        ''' <summary>
        ''' 会計年度の仕訳の借方税区分を更新する
        ''' </summary>
        Public Sub UpdateT001swk01(ByVal p As T001swkDLayer_UpdateT001swk01In)
            ' Placeholders are positional: @p0 takes Krkt_z_kbn and @p1 takes Kaik_nend, so the
            ' array must follow the numbers; every row of that year is overwritten, whatever its
            ' account.
            ExecuteSql("UPDATE " & TableName & " SET Krkt_z_kbn = @p0 WHERE Kaik_nend = @p1", {p.Krkt_z_kbn, p.Kaik_nend})
        End Sub

        ''' <summary>
        ''' 会計年度の仕訳の貸方税区分を更新する
        ''' </summary>
        Public Sub UpdateT001swk02(ByVal p As T001swkDLayer_UpdateT001swk02In)
            ' Mirror of UpdateT001swk01 for the credit-side column; Krkt_z_kbn is left as it is.
            ExecuteSql("UPDATE " & TableName & " SET Kskt_z_kbn = @p0 WHERE Kaik_nend = @p1", {p.Kskt_z_kbn, p.Kaik_nend})
        End Sub

        ''' <summary>
        ''' 会計年度の仕訳のうち借方科目・補助科目が一致するものの借方税区分を更新する
        ''' </summary>
        Public Sub UpdateT001swk03(ByVal p As T001swkDLayer_UpdateT001swk03In)
            ' The array {Krkt_z_kbn, Krkt_kmk_cd, Krkt_hj_kmk_cd, Kaik_nend} maps to @p0..@p3 in
            ' that order; because the sub-account must match too, rows of the same account under a
            ' different sub-account keep their old code.
            ExecuteSql("UPDATE " & TableName & " SET Krkt_z_kbn = @p0 WHERE Krkt_kmk_cd = @p1 AND Krkt_hj_kmk_cd = @p2 AND Kaik_nend = @p3", {p.Krkt_z_kbn, p.Krkt_kmk_cd, p.Krkt_hj_kmk_cd, p.Kaik_nend})
        End Sub

        ''' <summary>
        ''' 会計年度の仕訳のうち貸方科目・補助科目が一致するものの貸方税区分を更新する
        ''' </summary>
        Public Sub UpdateT001swk04(ByVal p As T001swkDLayer_UpdateT001swk04In)
            ' Same layout as UpdateT001swk03, but every column is on the credit side, so
            ' debit-side tax codes are never changed by this call.
            ExecuteSql("UPDATE " & TableName & " SET Kskt_z_kbn = @p0 WHERE Kskt_kmk_cd = @p1 AND Kskt_hj_kmk_cd = @p2 AND Kaik_nend = @p3", {p.Kskt_z_kbn, p.Kskt_kmk_cd, p.Kskt_hj_kmk_cd, p.Kaik_nend})
        End Sub

    End Class

End Namespace
