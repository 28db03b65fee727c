Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T108_ksn4ngy のD層
    ''' </summary>
    Public Class T108ksn4ngyDLayer
        Inherits DLayerBase(Of T108_ksn4ngy)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments are forwarded unchanged. This class can empty and read its
            ' table but cannot add rows.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT108ksn4ngy01()
            ' No condition is passed, so each row in the table is removed.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT108ksn4ngy01List() As T108ksn4ngyDLayer_SelectT108ksn4ngy01ListOut
            ' Every row is returned with no filter, and no order is given, so the list order
            ' cannot be relied on by callers.
            Return New T108ksn4ngyDLayer_SelectT108ksn4ngy01ListOut With {.T108_ksn4ngylist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
