Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T500_idx のD層
    ''' </summary>
    Public Class T500idxDLayer
        Inherits DLayerBase(Of T500_idx)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' gamenId and tran are forwarded unchanged, just as in the other layers here.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 登録名・ファイル名で特定した索引を削除する
        ''' </summary>
        Public Sub DeleteT500idx(ByVal p As T500idxDLayer_DeleteT500idxIn)
            ' Column names are listed in the same order as the values after them, Trkm_mei with
            ' p.Trkm_mei and then File_mei with p.File_mei; swapping only one side would pair a
            ' value with the wrong column.
            Dim w = Eq("Trkm_mei, File_mei", p.Trkm_mei, p.File_mei)
            ' The two parts of w are used together as the condition and its values, so they must
            ' come from the same Eq call.
            DeleteWhere(w.Item1, w.Item2)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT500idx(ByVal p As T500idxDLayer_InsertT500idxIn)
            ' Only the entity in p is inserted, and a Nothing p throws on the property access.
            InsertEntity(p.T500_idx)
        End Sub

        ''' <summary>
        ''' ファイル名・登録名で1件取得する（無ければ Nothing）
        ''' </summary>
        Public Function SelectT500idx(ByVal p As T500idxDLayer_SelectT500idxIn) As T500idxDLayer_SelectT500idxOut
            Dim w = Eq("File_mei, Trkm_mei", p.File_mei, p.Trkm_mei)
            ' The column order here is File_mei then Trkm_mei, the reverse of the delete, and the
            ' values follow that order; callers must check .T500_idx for Nothing.
            Return New T500idxDLayer_SelectT500idxOut With {.T500_idx = SelectOne(w.Item1, w.Item2)}
        End Function

        ''' <summary>
        ''' 全件を取得する（Trkm_mei, File_mei 順）
        ''' </summary>
        Public Function SelectT500idx02List() As T500idxDLayer_SelectT500idx02ListOut
            ' Unlike the other list selects, this passes a sort string as the second argument.
            Return New T500idxDLayer_SelectT500idx02ListOut With {.T500_idxlist = SelectList(Nothing, "Trkm_mei, File_mei", Nothing)}
        End Function

        ''' <summary>
        ''' 1件更新する（行はキー列の読込み時の値で特定）
        ''' </summary>
        Public Sub UpdateT500idx(ByVal p As T500idxDLayer_UpdateT500idxIn)
            ' Because the row is matched on key values as they were read, change key columns only
            ' on an entity obtained from a select, then pass it here.
            UpdateEntity(p.T500_idx)
        End Sub

    End Class

End Namespace
