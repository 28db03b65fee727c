Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T022_etax_basic_info のD層
    ''' </summary>
    Public Class T022etaxbasicinfoDLayer
        Inherits DLayerBase(Of T022_etax_basic_info)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments pass to DLayerBase unchanged. Use one transaction across the
            ' delete-all and the following insert so a failed insert does not leave the table
            ' empty.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT022etaxbasicinfo()
            ' Passing Nothing twice gives no condition, so the whole table is targeted.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT022etaxbasicinfo(ByVal p As T022etaxbasicinfoDLayer_InsertT022etaxbasicinfoIn)
            ' Only the T022_etax_basic_info carried by p is written.
            InsertEntity(p.T022_etax_basic_info)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT022etaxbasicinfo01List() As T022etaxbasicinfoDLayer_SelectT022etaxbasicinfo02ListOut
            ' The full, unordered row list is stored in the T022_etax_basic_info property of the
            ' 02ListOut result. Callers read it from there, not from a property ending in list.
            Return New T022etaxbasicinfoDLayer_SelectT022etaxbasicinfo02ListOut With {.T022_etax_basic_info = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
