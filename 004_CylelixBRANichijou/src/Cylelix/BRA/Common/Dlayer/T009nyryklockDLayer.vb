Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T009_nyryklock のD層
    ''' </summary>
    Public Class T009nyryklockDLayer
        Inherits DLayerBase(Of T009_nyryklock)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments are forwarded unchanged. Use the caller's transaction to
            ' pair the delete-all with the inserts that refill the table.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT009nyryklock()
            ' Nothing as both filter and parameters sets no condition, so every row of the table
            ' is in scope.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT009nyryklock(ByVal p As T009nyryklockDLayer_InsertT009nyryklockIn)
            ' Only the T009_nyryklock inside p is passed to the base.
            InsertEntity(p.T009_nyryklock)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT009nyryklock01List() As T009nyryklockDLayer_SelectT009nyryklock01ListOut
            ' No filter and no order are given, so every row comes back in an order callers cannot
            ' rely on.
            Return New T009nyryklockDLayer_SelectT009nyryklock01ListOut With {.T009_nyryklocklist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
