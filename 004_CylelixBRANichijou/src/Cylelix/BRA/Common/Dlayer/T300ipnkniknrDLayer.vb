Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T300_ipnkniknr のD層
    ''' </summary>
    Public Class T300ipnkniknrDLayer
        Inherits DLayerBase(Of T300_ipnkniknr)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both arguments pass straight to the base class. Use one transaction for
            ' SelectT300ipnkniknr and UpdateT300ipnkniknr so the update works on the data just
            ' read.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT300ipnkniknr01()
            ' Both arguments are Nothing, so no condition applies and all rows are removed.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT300ipnkniknr(ByVal p As T300ipnkniknrDlayer_InsertT300ipnkniknrIn)
            ' If p is Nothing, reading p.T300_ipnkniknr throws before the base class is reached.
            InsertEntity(p.T300_ipnkniknr)
        End Sub

        ''' <summary>
        ''' 会計年度・事業主名で1件取得する（無ければ Nothing）
        ''' </summary>
        Public Function SelectT300ipnkniknr(ByVal p As T300ipnkniknrDLayer_SelectT300ipnkniknrIn) As T300ipnkniknrDLayer_SelectT300ipnkniknrOut
            ' The column list string and the two values form the pair w. Names match values by
            ' position, so Kaik_nen_date goes with p.Kaik_nen_date and Jgynusi_mei with
            ' p.Jgynusi_mei.
            Dim w = Eq("Kaik_nen_date, Jgynusi_mei", p.Kaik_nen_date, p.Jgynusi_mei)
            ' w.Item1 and w.Item2 are handed to SelectOne in that order. The output bean is always
            ' created, and a missing row leaves its T300_ipnkniknr field Nothing.
            Return New T300ipnkniknrDLayer_SelectT300ipnkniknrOut With {.T300_ipnkniknr = SelectOne(w.Item1, w.Item2)}
        End Function

        ''' <summary>
        ''' 全件を取得する（Kaik_nen_date 順）
        ''' </summary>
        Public Function SelectT300ipnkniknr01List() As T300ipnkniknrDLayer_SelectT300ipnkniknr01ListOut
            ' Kaik_nen_date is the only sort column given, so this call sets no order among rows
            ' that share that value.
            Return New T300ipnkniknrDLayer_SelectT300ipnkniknr01ListOut With {.T300_ipnkniknrlist = SelectList(Nothing, "Kaik_nen_date", Nothing)}
        End Function

        ''' <summary>
        ''' 1件更新する（行はキー列の読込み時の値で特定）
        ''' </summary>
        Public Sub UpdateT300ipnkniknr(ByVal p As T300ipnkniknrDLayer_UpdateT300ipnkniknrIn)
            ' Pass an entity that was read through this layer and then changed. The row is located
            ' by its key values as read, so editing key columns does not redirect the update.
            UpdateEntity(p.T300_ipnkniknr)
        End Sub

    End Class

End Namespace
