Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T201_snkb2 のD層
    ''' </summary>
    Public Class T201snkb2DLayer
        Inherits DLayerBase(Of T201_snkb2)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments are forwarded unchanged. Run the delete-all and the inserts
            ' that refill the table under one transaction so they stand or fall together.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT201snkb201()
            ' No condition is passed, so the delete covers each row of the table.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT201snkb2(ByVal p As T201snkb2DLayer_InsertT201snkb2In)
            ' Only the T201_snkb2 inside p is written.
            InsertEntity(p.T201_snkb2)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT201snkb201List() As T201snkb2DLayer_SelectT201snkb201ListOut
            ' With all three arguments Nothing, the list holds every row in an unspecified order,
            ' so callers must sort it if order matters.
            Return New T201snkb2DLayer_SelectT201snkb201ListOut With {.T201_snkb2list = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
