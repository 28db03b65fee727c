Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T218_ksn_bsc のD層
    ''' </summary>
    Public Class T218ksnbscDlayer
        Inherits DLayerBase(Of Object)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both arguments go unchanged to DLayerBase. With tran set, the delete joins that
            ' transaction.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 対象テーブル名（行を読み書きしないためエンティティを持たない）
        ''' </summary>
        Protected Overrides ReadOnly Property TableName As String
            Get
                ' Because the type argument is Object, this literal decides which table is
                ' cleared. It must match the database table name.
                Return "T218_ksn_bsc"
            End Get
        End Property

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT218ksnbsc()
            ' Both arguments are Nothing, so the whole table is emptied. Nothing is read or
            ' returned.
            DeleteWhere(Nothing, Nothing)
        End Sub

    End Class

End Namespace
