Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T105_ksn1ngy のD層
    ''' </summary>
    Public Class T105ksn1ngyDLayer
        Inherits DLayerBase(Of T105_ksn1ngy)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments are forwarded unchanged. This class can only empty its table
            ' and never reads or writes rows.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT105ksn1ngy01()
            ' Nothing for filter and parameters removes the condition, so no row is spared.
            DeleteWhere(Nothing, Nothing)
        End Sub

    End Class

End Namespace
