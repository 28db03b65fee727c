Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T005_mnnyryk のD層
    ''' </summary>
    Public Class T005mnnyrykDLayer
        Inherits DLayerBase(Of T005_mnnyryk)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments pass straight to DLayerBase. Give the caller's transaction
            ' when deletes and inserts here must succeed or fail together.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 借方科目または貸方科目が指定の科目のメニュー入力を削除する
        ''' </summary>
        Public Sub DeleteT005mnnyryk01(ByVal p As T005mnnyrykDLayer_DeleteT005mnnyryk01In)
            ' Placeholders bind by position, @p0 to Krkt_kmk_cd and @p1 to Kskt_kmk_cd, so the
            ' array must keep that order. Because of OR, a row is removed when either column
            ' matches, so the same code in both properties clears every entry using it on either
            ' side.
            DeleteWhere("Krkt_kmk_cd = @p0 OR Kskt_kmk_cd = @p1", {p.Krkt_kmk_cd, p.Kskt_kmk_cd})
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT005mnnyryk02()
            ' Nothing for both the filter and the parameters leaves no condition.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT005mnnyryk(ByVal p As T005mnnyrykDLayer_InsertT005mnnyrykIn)
            ' Only the T005_mnnyryk carried by p is handed to the base.
            InsertEntity(p.T005_mnnyryk)
        End Sub

        ''' <summary>
        ''' 全件を取得する（Gysh_menu_kbn, Trhk_br_no, Trhk_ny_no, Trhk_dtl_no 順）
        ''' </summary>
        Public Function SelectT005mnnyryk01List() As T005mnnyrykDLayer_SelectT005mnnyryk01ListOut
            ' Sorting starts with Gysh_menu_kbn and later columns only break ties, so rows sharing
            ' the first three values are ordered by Trhk_dtl_no.
            Return New T005mnnyrykDLayer_SelectT005mnnyryk01ListOut With {.T005_mnnyryklist = SelectList(Nothing, "Gysh_menu_kbn, Trhk_br_no, Trhk_ny_no, Trhk_dtl_no", Nothing)}
        End Function

    End Class

End Namespace
