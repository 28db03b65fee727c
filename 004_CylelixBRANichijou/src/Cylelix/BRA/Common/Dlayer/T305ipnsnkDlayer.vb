Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T305_ipnsnk のD層
    ''' </summary>
    Public Class T305ipnsnkDlayer
        Inherits DLayerBase(Of T305_ipnsnk)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Arguments go unchanged to DLayerBase. Sharing a transaction lets clearing and
            ' refilling this table act as one step.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT305ipnsnk01()
            ' Both arguments are Nothing, so no condition applies and all rows of T305_ipnsnk are
            ' removed.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT305ipnsnk(ByVal p As T305ipnsnkDlayer_InsertT305ipnsnkIn)
            ' If p is Nothing, reading p.T305_ipnsnk throws before the base class is called.
            InsertEntity(p.T305_ipnsnk)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT305ipnsnk01List() As T305ipnsnkDlayer_SelectT305ipnsnk01ListOut
            ' The wrapper bean is always freshly made, so it is never Nothing. Only its list field
            ' reflects the table's rows.
            Return New T305ipnsnkDlayer_SelectT305ipnsnk01ListOut With {.T305_ipnsnklist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
