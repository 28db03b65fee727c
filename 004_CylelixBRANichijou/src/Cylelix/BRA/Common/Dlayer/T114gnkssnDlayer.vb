Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T114_gnkssn のD層
    ''' </summary>
    Public Class T114gnkssnDlayer
        Inherits DLayerBase(Of T114_gnkssn)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments are forwarded unchanged. This class deletes, reads and
            ' updates rows but offers no insert.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 登録番号が一致する減価償却資産を削除する
        ''' </summary>
        Public Sub DeleteT114gnkssn01(ByVal p As T114gnkssnDlayer_DeleteT114gnkssn01In)
            ' Eq pairs the Trk_no condition with p.trk_no as its parameter, keeping text and value
            ' together.
            Dim w = Eq("Trk_no", p.trk_no)
            ' Item1 is the filter and Item2 its values, so only rows whose Trk_no equals p.trk_no
            ' are removed.
            DeleteWhere(w.Item1, w.Item2)
        End Sub

        ''' <summary>
        ''' 全件を取得する（Trk_no 順）
        ''' </summary>
        Public Function SelectT114gnkssn01List() As T114gnkssnDlayer_SelectT114gnkssn01ListOut
            ' Only Trk_no is given as the ordering, so rows come back in registration-number
            ' order.
            Return New T114gnkssnDlayer_SelectT114gnkssn01ListOut With {.T114_gnkssnlist = SelectList(Nothing, "Trk_no", Nothing)}
        End Function

        ''' <summary>
        ''' 仕訳登録有無区分が指定以外で本年分償却額が指定額以外の資産を登録番号順に取得する
        ''' </summary>
        Public Function SelectT114gnkssn03List(ByVal p As T114gnkssnDLayer_SelectT114gnkssn03ListIn) As T114gnkssnDlayer_SelectT114gnkssn03ListOut
            ' Both <> tests must hold, with @p0 binding Swk_trk_umu_kbn and @p1
            ' Hnnbn_shkyk_gk_kngk by position. For an amount of 0, a row with another kbn and 1000
            ' is returned and one with 0 is not. Under SQL rules a NULL in either column satisfies
            ' neither test, so such rows are left out.
            Return New T114gnkssnDlayer_SelectT114gnkssn03ListOut With {.T114_gnkssnlist = SelectList("Swk_trk_umu_kbn <> @p0 AND Hnnbn_shkyk_gk_kngk <> @p1", "Trk_no", {p.Swk_trk_umu_kbn, p.Hnnbn_shkyk_gk_kngk})}
        End Function

        ''' <summary>
        ''' 1件更新する（行はキー列の読込み時の値で特定）
        ''' </summary>
        Public Sub UpdateT114gnkssn(ByVal p As T114gnkssnDLayer_UpdateT114gnkssnIn)
            ' Pass an entity read through a select here, since the row is located by key values
            ' recorded when it was read.
            UpdateEntity(p.T114_gnkssn)
        End Sub

    End Class

End Namespace
