Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T308_ipnkshhead のD層
    ''' </summary>
    Public Class T308ipnkshheadDlayer
        Inherits DLayerBase(Of T308_ipnkshhead)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments pass straight to the base, so every instance opens and uses
            ' its connection the same way.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT308ipnkshhead01()
            ' No condition and no values are supplied, so the delete is not filtered and clears
            ' the whole table.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT308ipnkshhead01List() As T308ipnkshheadDlayer_SelectT308ipnkshhead01ListOut
            ' All three arguments are Nothing, so no filter and no sort order are requested, and
            ' callers should not assume any row order.
            Return New T308ipnkshheadDlayer_SelectT308ipnkshhead01ListOut With {.T308_ipnkshheadlist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
