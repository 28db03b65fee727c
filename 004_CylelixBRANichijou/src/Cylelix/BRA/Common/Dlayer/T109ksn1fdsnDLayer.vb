Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T109_ksn1fdsn のD層
    ''' </summary>
    Public Class T109ksn1fdsnDLayer
        Inherits DLayerBase(Of T109_ksn1fdsn)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments pass to DLayerBase unchanged. This class can only clear its
            ' table.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT109ksn1fdsn01()
            ' Nothing as filter and parameters leaves the delete without a condition.
            DeleteWhere(Nothing, Nothing)
        End Sub

    End Class

End Namespace
