Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T020_sdfver のD層
    ''' </summary>
    Public Class T020sdfverDlayer
        Inherits DLayerBase(Of T020_sdfver)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments are forwarded as given. Share one transaction between the
            ' delete-all and the insert when the table must never be left empty after a failure.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT020sdfver()
            ' Nothing for the filter and the parameters leaves the delete unrestricted.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT020sdfver(ByVal p As T020sdfverDLayer_InsertT020sdfverIn)
            ' Only the T020_sdfver inside p is handed to the base.
            InsertEntity(p.T020_sdfver)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT020sdfver01List() As T020sdfverDLayer_SelectT020sdfver01ListOut
            ' No filter and no ordering are passed, so every row comes back in an order that
            ' cannot be relied on.
            Return New T020sdfverDLayer_SelectT020sdfver01ListOut With {.T020_sdfverlist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
