Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T311_ipnjytgki のD層
    ''' </summary>
    Public Class T311ipnjytgkiDlayer
        Inherits DLayerBase(Of T311_ipnjytgki)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Arguments are forwarded unchanged, so both can be left out and the base decides the
            ' connection.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT311ipnjytgki02()
            ' Nothing for both the condition and its values leaves the delete unfiltered, so every
            ' row is removed.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT311ipnjytgki(ByVal p As T311ipnjytgkiDlayer_InsertT311ipnjytgkiIn)
            ' The entity is taken out of p and inserted as it stands; p itself must not be Nothing
            ' or the property access throws.
            InsertEntity(p.T311_ipnjytgki)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT311ipnjytgki02List() As T311ipnjytgkiDlayer_SelectT311ipnjytgki02ListOut
            ' The list is built with no filter and no ordering, so it contains all rows in no
            ' guaranteed order.
            Return New T311ipnjytgkiDlayer_SelectT311ipnjytgki02ListOut With {.T311_ipnjytgkilist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
