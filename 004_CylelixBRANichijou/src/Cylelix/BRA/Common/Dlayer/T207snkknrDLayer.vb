Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T207_snkknr のD層
    ''' </summary>
    Public Class T207snkknrDLayer
        Inherits DLayerBase(Of T207_snkknr)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Arguments are forwarded unchanged. Use the same transaction for the select and the
            ' update below so both see the same data.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT207snkknr01()
            ' Both arguments are Nothing, so no condition narrows the delete and all rows go.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT207snkknr(ByVal p As T207snkknrDlayer_InsertT207snkknrIn)
            ' If p is Nothing, reading p.T207_snkknr throws before the base class is called.
            InsertEntity(p.T207_snkknr)
        End Sub

        ''' <summary>
        ''' 会計年度・事業主名で1件取得する（無ければ Nothing）
        ''' </summary>
        Public Function SelectT207snkknr(ByVal p As T207snkknrDlayer_SelectT207snkknrIn) As T207snkknrDlayer_SelectT207snkknrOut
            ' Eq turns the comma-separated column list and the two values into a pair. The names
            ' match the values by position, so keep their order in step.
            Dim w = Eq("Kaik_nend, Jgynusi_mei", p.Kaik_nend, p.Jgynusi_mei)
            ' The output bean is always created. A missing row shows up as Nothing in its
            ' T207_snkknr field, so check that field rather than the returned object.
            Return New T207snkknrDlayer_SelectT207snkknrOut With {.T207_snkknr = SelectOne(w.Item1, w.Item2)}
        End Function

        ''' <summary>
        ''' 全件を取得する（Kaik_nend 順）
        ''' </summary>
        Public Function SelectT207snkknr01List() As T207snkknrDLayer_SelectT207snkknr01ListOut
            ' Kaik_nend is the only sort column given, so this call sets no order among rows that
            ' share a Kaik_nend.
            Return New T207snkknrDLayer_SelectT207snkknr01ListOut With {.T207_snkknrlist = SelectList(Nothing, "Kaik_nend", Nothing)}
        End Function

        ''' <summary>
        ''' 1件更新する（行はキー列の読込み時の値で特定）
        ''' </summary>
        Public Sub UpdateT207snkknr(ByVal p As T207snkknrDlayer_UpdateT207snkknrIn)
            ' Pass an entity that was loaded through this layer and then edited. Because the row
            ' is found by its key values as read, changing key columns does not point the update
            ' at another row.
            UpdateEntity(p.T207_snkknr)
        End Sub

    End Class

End Namespace
