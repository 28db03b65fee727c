Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T111_ksn3fdsn のD層
    ''' </summary>
    Public Class T111ksn3fdsnDLayer
        Inherits DLayerBase(Of Object)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments pass straight to DLayerBase. There is no entity type and
            ' only a table-wide delete.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 対象テーブル名（行を読み書きしないためエンティティを持たない）
        ''' </summary>
        Protected Overrides ReadOnly Property TableName As String
            Get
                ' This literal is the only source of the table name because the base is typed by
                ' Object. It must match the real table exactly.
                Return "T111_ksn3fdsn"
            End Get
        End Property

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT111ksn3fdsn01()
            ' No filter and no parameters, so the delete reaches every row of the table named
            ' above.
            DeleteWhere(Nothing, Nothing)
        End Sub

    End Class

End Namespace
