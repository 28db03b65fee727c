Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T200_snkb1 のD層
    ''' </summary>
    Public Class T200snkb1DLayer
        Inherits DLayerBase(Of T200_snkb1)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments pass to DLayerBase unchanged. Share one transaction across
            ' the delete-all and the inserts so a failure does not leave the table half refilled.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT200snkb101()
            ' Nothing as filter and parameters leaves the delete unconditional.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT200snkb1(ByVal p As T200snkb1DLayer_InsertT200snkb1In)
            ' Only the T200_snkb1 carried by p is handed to the base.
            InsertEntity(p.T200_snkb1)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT200snkb101List() As T200snkb1DLayer_SelectT200snkb101ListOut
            ' Every row is returned with no filter, and without an ordering the list order is not
            ' something callers can rely on.
            Return New T200snkb1DLayer_SelectT200snkb101ListOut With {.T200_snkb1list = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
