Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T206_snkb42 のD層
    ''' </summary>
    Public Class T206snkb42DLayer
        Inherits DLayerBase(Of T206_snkb42)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Arguments pass straight to DLayerBase. Sharing one transaction lets a delete
            ' followed by inserts commit or roll back as one step.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT206snkb4201()
            ' With no condition, every row is removed. Calling this first and then
            ' InsertT206snkb42 for each row rebuilds the table's contents.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT206snkb42(ByVal p As T206snkb42DLayer_InsertT206snkb42In)
            ' Only the entity inside the input bean reaches the base class. If p itself is
            ' Nothing, reading its member throws before any insert.
            InsertEntity(p.T206_snkb42)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT206snkb4201List() As T206snkb42DLayer_SelectT206snkb4201ListOut
            ' The output bean is always new, so callers receive a non-Nothing wrapper. Only its
            ' list field reflects the rows read.
            Return New T206snkb42DLayer_SelectT206snkb4201ListOut With {.T206_snkb42list = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
