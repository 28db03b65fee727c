Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T003_swkjr のD層
    ''' </summary>
    Public Class T003swkjrDLayer
        Inherits DLayerBase(Of T003_swkjr)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Forwards the screen ID and transaction to the base class; there is no other state.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 付加情報：行の順序（仕訳事例のサブ番号）、摘要
        ''' </summary>
        Protected Overrides ReadOnly Property SelectColumns As String
            Get
                ' seq and swkjr_edino are both plain copies of swkjr_sub_no, and tkyk replaces a
                ' NULL tky_mei with '' so the alias is never NULL; all stored columns still come
                ' through "*".
                Return "*, swkjr_sub_no AS seq, swkjr_sub_no AS swkjr_edino, ISNULL(tky_mei, '') AS tkyk"
            End Get
        End Property

        ''' <summary>
        ''' 借方科目または貸方科目が指定の科目の仕訳事例を削除する
        ''' </summary>
        Public Sub DeleteT003swkjr01(ByVal p As T003swkjrDLayer_DeleteT003swkjr01In)
            ' The two codes are separate parameters, so passing the same code to both deletes
            ' every example that uses that account on either side, and a row matching just one
            ' side is deleted too.
            DeleteWhere("Krkt_kmk_cd = @p0 OR Kskt_kmk_cd = @p1", {p.Krkt_kmk_cd, p.Kskt_kmk_cd})
        End Sub

        ''' <summary>
        ''' 仕訳区分が一致する仕訳事例を削除する
        ''' </summary>
        Public Sub DeleteT003swkjr03(ByVal p As T003swkjrDLayer_DeleteT003swkjr03In)
            Dim w = Eq("Swk_kbn", p.Swk_kbn)
            ' Every row with that Swk_kbn is removed, whatever its Fkg_kbn.
            DeleteWhere(w.Item1, w.Item2)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT003swkjr(ByVal p As T003swkjrDLayer_InsertT003swkjrIn)
            ' Only the wrapped entity is passed on to the base insert.
            InsertEntity(p.T003_swkjr)
        End Sub

        ''' <summary>
        ''' 全件を取得する（Swk_kbn, Swkjr_no, Swkjr_sub_no 順）
        ''' </summary>
        Public Function SelectT003swkjr01List() As T003swkjrDLayer_SelectT003swkjr01ListOut
            ' Sorting by Swk_kbn first groups the examples by kind, then keeps each example's rows
            ' together in sub-number order.
            Return New T003swkjrDLayer_SelectT003swkjr01ListOut With {.T003_swkjrlist = SelectList(Nothing, "Swk_kbn, Swkjr_no, Swkjr_sub_no", Nothing)}
        End Function

        ''' <summary>
        ''' 付加区分・仕訳区分が一致する仕訳事例を事例番号順に取得する
        ''' </summary>
        Public Function SelectT003swkjr02List(ByVal p As T003swkjrDLayer_SelectT003swkjr02ListIn) As T003swkjrDLayer_SelectT003swkjr02ListOut
            Dim w = Eq("Fkg_kbn, Swk_kbn", p.Fkg_kbn, p.Swk_kbn)
            ' Fkg_kbn and Swk_kbn are fixed by the condition, so the order only needs the example
            ' number and sub-number.
            Return New T003swkjrDLayer_SelectT003swkjr02ListOut With {.T003_swkjrlist = SelectList(w.Item1, "Swkjr_no, Swkjr_sub_no", w.Item2)}
        End Function

        ''' <summary>
        ''' 付加区分・仕訳区分が一致する仕訳事例を使用回数の多い順に取得する
        ''' </summary>
        Public Function SelectT003swkjr03List(ByVal p As T003swkjrDLayer_SelectT003swkjr03ListIn) As T003swkjrDLayer_SelectT003swkjr03ListOut
            Dim w = Eq("Fkg_kbn, Swk_kbn", p.Fkg_kbn, p.Swk_kbn)
            ' Highest Swkjr_cnt comes first, and ties fall back to Swkjr_no then Swkjr_sub_no; for
            ' example, examples 4 and 3 with count 5 and example 1 with count 2 come back as 3, 4,
            ' 1.
            Return New T003swkjrDLayer_SelectT003swkjr03ListOut With {.T003_swkjrlist = SelectList(w.Item1, "Swkjr_cnt DESC, Swkjr_no, Swkjr_sub_no", w.Item2)}
        End Function

        ''' <summary>
        ''' 事例番号・仕訳区分が一致する仕訳事例の行を枝番順に取得する
        ''' </summary>
        Public Function SelectT003swkjr06List(ByVal p As T003swkjrDLayer_SelectT003swkjr06ListIn) As T003swkjrDLayer_SelectT003swkjr06ListOut
            Dim w = Eq("Swkjr_no, Swk_kbn", p.Swkjr_no, p.Swk_kbn)
            ' The condition pins one example of one kind, so the result is that example's lines in
            ' sub-number order.
            Return New T003swkjrDLayer_SelectT003swkjr06ListOut With {.T003_swkjrlist = SelectList(w.Item1, "Swkjr_sub_no", w.Item2)}
        End Function

        ''' <summary>
        ''' 1件更新する（行はキー列の読込み時の値で特定）
        ''' </summary>
        Public Sub UpdateT003swkjr(ByVal p As T003swkjrDLayer_UpdateT003swkjrIn)
            ' Only the wrapped entity is passed on to the base update.
            UpdateEntity(p.T003_swkjr)
        End Sub

    End Class

End Namespace
