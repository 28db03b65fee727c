Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T004_tkyjr のD層
    ''' </summary>
    Public Class T004tkyjrDLayer
        Inherits DLayerBase(Of T004_tkyjr)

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
        ''' 付加情報：摘要の名称
        ''' </summary>
        Protected Overrides ReadOnly Property SelectColumns As String
            Get
                ' tkydt_kkn_mei is tky_mei with NULL replaced by '', added on top of every stored
                ' column.
                Return "*, ISNULL(tky_mei, '') AS tkydt_kkn_mei"
            End Get
        End Property

        ''' <summary>
        ''' 借方科目または貸方科目が指定の科目の摘要辞書を削除する
        ''' </summary>
        Public Sub DeleteT004tkyjr01(ByVal p As T004tkyjrDLayer_DeleteT004tkyjr01In)
            ' A match on either side is enough, as in DeleteT003swkjr01; passing the same code
            ' twice removes every entry that uses that account.
            DeleteWhere("Krkt_kmk_cd = @p0 OR Kskt_kmk_cd = @p1", {p.Krkt_kmk_cd, p.Kskt_kmk_cd})
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT004tkyjr03()
            ' With no condition and no parameters, every row is removed.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT004tkyjr(ByVal p As T004tkyjrDLayer_InsertT004tkyjrIn)
            ' Only the wrapped entity is passed on to the base insert.
            InsertEntity(p.T004_tkyjr)
        End Sub

        ''' <summary>
        ''' 管理番号の最大値を取得する（行が無ければ 0）
        ''' </summary>
        Public Function SelectT004tkyjr01() As T004tkyjrDLayer_SelectT004tkyjr01Out
            ' MAX(Knr_no) is NULL when the table has no rows. If(…, 0) substitutes 0 only when
            ' ExecuteScalar returns Nothing, and CInt converts the result to Integer; with Knr_no
            ' values 3 and 7 the result is 7.
            Return New T004tkyjrDLayer_SelectT004tkyjr01Out With {.Max_knr_no = CInt(If(ExecuteScalar("SELECT MAX(Knr_no) FROM " & TableName, Nothing), 0))}
        End Function

        ''' <summary>
        ''' 全件を取得する（Knr_no 順）
        ''' </summary>
        Public Function SelectT004tkyjr01List() As T004tkyjrDLayer_SelectT004tkyjr01ListOut
            ' Sorted by Knr_no alone, in ascending order.
            Return New T004tkyjrDLayer_SelectT004tkyjr01ListOut With {.T004_tkyjrlist = SelectList(Nothing, "Knr_no", Nothing)}
        End Function

    End Class

End Namespace
