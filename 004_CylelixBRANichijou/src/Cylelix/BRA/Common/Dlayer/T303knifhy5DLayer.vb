Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T303_knifhy5 のD層
    ''' </summary>
    Public Class T303knifhy5DLayer
        Inherits DLayerBase(Of T303_knifhy5)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Arguments pass straight to the base class. A supplied transaction makes the delete
            ' and read below part of the caller's work.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT303knifhy501()
            ' Both arguments are Nothing, so the whole of T303_knifhy5 is emptied.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT303knifhy501List() As T303knifhy5DLayer_SelectT303knifhy501ListOut
            ' The wrapper is always new, so callers get a non-Nothing bean even when no rows
            ' exist. Only T303_knifhy5list comes from the query.
            Return New T303knifhy5DLayer_SelectT303knifhy501ListOut With {.T303_knifhy5list = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
