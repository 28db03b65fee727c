Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T221_snk_krks のD層
    ''' </summary>
    Public Class T221snkkrksDlayer
        Inherits DLayerBase(Of T221_snk_krks)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Arguments go unchanged to DLayerBase. Passing the caller's transaction keeps the
            ' delete and list read in the same unit of work.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT221snkkrks02()
            ' With no condition, the delete removes every row of the table.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT221snkkrks01List() As T221snkkrksDLayer_SelectT221snkkrks01ListOut
            ' The wrapper is always newly built, so even an empty table yields a non-Nothing bean.
            ' Only T221snkkrkslist comes from the query.
            Return New T221snkkrksDLayer_SelectT221snkkrks01ListOut With {.T221snkkrkslist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
