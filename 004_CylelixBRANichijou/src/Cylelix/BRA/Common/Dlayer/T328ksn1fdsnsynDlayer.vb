Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T328_ksn1fdsn_syn のD層
    ''' </summary>
    Public Class T328ksn1fdsnsynDlayer
        Inherits DLayerBase(Of T328_ksn1fdsn_syn)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both arguments pass straight to the base, which decides how the connection is
            ' handled.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT328ksn1fdsnsyn()
            ' No filter is supplied, so this clears the whole table within the transaction or
            ' connection set up at construction.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT328ksn1fdsnsyn01List() As T328ksn1fdsnsynDlayer_SelectT328ksn1fdsnsyn01ListOut
            ' All rows come back unfiltered and with no order requested, wrapped in the output
            ' object's list property.
            Return New T328ksn1fdsnsynDlayer_SelectT328ksn1fdsnsyn01ListOut With {.T328_ksn1fdsnsynlist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
