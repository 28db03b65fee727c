Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T312_ipnkztrhkngksyk のD層
    ''' </summary>
    Public Class T312ipnkztrhkngksykDlayer
        Inherits DLayerBase(Of T312_ipnkztrhkngksyk)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' gamenId and tran pass to the base untouched; passing a transaction lets this layer
            ' share it with the other layers in the same unit of work.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT312ipnkztrhkngksyk01()
            ' The delete receives no condition and no values, so nothing limits it and the table
            ' is emptied.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT312ipnkztrhkngksyk(ByVal p As T312ipnkztrhkngksykDlayer_InsertT312ipnkztrhkngksykIn)
            ' Only the entity inside p reaches InsertEntity; if p is Nothing, reading
            ' p.T312_ipnkztrhkngksyk throws before the insert.
            InsertEntity(p.T312_ipnkztrhkngksyk)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT312ipnkztrhkngksyk01List() As T312ipnkztrhkngksykDlayer_SelectT312ipnkztrhkngksyk01ListOut
            ' With Nothing given for filter, ordering and the third argument, every row comes back
            ' with no order promised.
            Return New T312ipnkztrhkngksykDlayer_SelectT312ipnkztrhkngksyk01ListOut With {.T312_ipnkztrhkngksyklist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
