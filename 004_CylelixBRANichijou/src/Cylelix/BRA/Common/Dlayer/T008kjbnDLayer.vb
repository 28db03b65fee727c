Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T008_kjbn のD層
    ''' </summary>
    Public Class T008kjbnDLayer
        Inherits DLayerBase(Of T008_kjbn)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Forwarded as given to DLayerBase, and no other state is held here.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 科目コードが一致する家事按分を削除する
        ''' </summary>
        Public Sub DeleteT008kjbn01(ByVal p As T008kjbnDLayer_DeleteT008kjbn01In)
            ' Eq builds the Kmk_cd condition and its parameter together, so the text and the value
            ' stay in step.
            Dim w = Eq("Kmk_cd", p.Kmk_cd)
            ' Item1 and Item2 go in as the filter and its parameters, so only rows whose Kmk_cd
            ' equals p.Kmk_cd are affected.
            DeleteWhere(w.Item1, w.Item2)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT008kjbn1()
            ' No filter is given, so nothing narrows the delete.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT008kjbn(ByVal p As T008kjbnDLayer_InsertT008kjbnIn)
            ' Only the T008_kjbn carried by p reaches the base.
            InsertEntity(p.T008_kjbn)
        End Sub

        ''' <summary>
        ''' 全件を取得する（Kjanbknr_no, Kmk_cd, Hj_kmk_cd 順）
        ''' </summary>
        Public Function SelectT008kjbn02List() As T008kjbnDLayer_SelectT008kjbn02ListOut
            ' Rows are grouped by Kjanbknr_no first, then by Kmk_cd, with Hj_kmk_cd ordering rows
            ' that share both.
            Return New T008kjbnDLayer_SelectT008kjbn02ListOut With {.T008_kjbnlist = SelectList(Nothing, "Kjanbknr_no, Kmk_cd, Hj_kmk_cd", Nothing)}
        End Function

        ''' <summary>
        ''' 1件更新する（行はキー列の読込み時の値で特定）
        ''' </summary>
        Public Sub UpdateT008kjbn(ByVal p As T008kjbnDLayer_UpdateT008kjbnIn)
            ' Pass an entity obtained from SelectT008kjbn02List, since the row is found by key
            ' values recorded when it was read.
            UpdateEntity(p.T008_kjbn)
        End Sub

    End Class

End Namespace
