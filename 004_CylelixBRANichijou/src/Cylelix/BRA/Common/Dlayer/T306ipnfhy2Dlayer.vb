Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T306_ipnfhy2 のD層
    ''' </summary>
    Public Class T306ipnfhy2Dlayer
        Inherits DLayerBase(Of T306_ipnfhy2)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both arguments pass straight to DLayerBase. A supplied transaction puts the delete
            ' and read below inside the caller's unit of work.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT306ipnfhy201()
            ' No condition narrows the delete, so every row of T306_ipnfhy2 goes.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT306ipnfhy201List() As T306ipnfhy2Dlayer_SelectT306ipnfhy201ListOut
            ' The output bean is built new on each call and is never Nothing, even for an empty
            ' table. Only T306_ipnfhy2list comes from the query.
            Return New T306ipnfhy2Dlayer_SelectT306ipnfhy201ListOut With {.T306_ipnfhy2list = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
