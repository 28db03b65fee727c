Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T203_sytkj1 のD層
    ''' </summary>
    Public Class T203sytkj1DLayer
        Inherits DLayerBase(Of T203_sytkj1)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Arguments go unchanged to DLayerBase. Give several D-layer objects the same
            ' SqlCeTransaction so their work runs in one unit and commits or rolls back together.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT203sytkj101()
            ' Both arguments are Nothing, so no condition narrows the delete and every row of the
            ' table is removed.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT203sytkj101List() As T203sytkj1DLayer_SelectT203sytkj101ListOut
            ' The output bean is built fresh on each call, so it is never Nothing, even for an
            ' empty table. Only its list field comes from the query.
            Return New T203sytkj1DLayer_SelectT203sytkj101ListOut With {.T203_sytkj1list = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
