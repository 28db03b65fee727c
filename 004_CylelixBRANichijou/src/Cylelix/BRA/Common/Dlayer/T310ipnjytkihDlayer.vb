Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T310_ipnjytkih のD層
    ''' </summary>
    Public Class T310ipnjytkihDlayer
        Inherits DLayerBase(Of T310_ipnjytkih)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' The constructor adds nothing of its own; gamenId and tran go to the base exactly as
            ' received.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT310ipnjytkih02()
            ' Without a condition or values, the delete touches every row; the suffix 02 pairs it
            ' with the 02 list select below.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT310ipnjytkih(ByVal p As T310ipnjytkihDlayer_InsertT310ipnjytkihIn)
            ' Only p.T310_ipnjytkih is inserted, so any other content of p is ignored, and a
            ' Nothing p fails with NullReferenceException.
            InsertEntity(p.T310_ipnjytkih)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT310ipnjytkih02List() As T310ipnjytkihDlayer_SelectT310ipnjytkih02ListOut
            ' No sort argument is passed, so row order in the returned list is not fixed by this
            ' call.
            Return New T310ipnjytkihDlayer_SelectT310ipnjytkih02ListOut With {.T310_ipnjytkihlist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
