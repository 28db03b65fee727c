Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T325_ksn1ipn_bsc のD層
    ''' </summary>
    Public Class T325ksn1ipnbscDlayer
        Inherits DLayerBase(Of T325_ksn1ipn_bsc)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' gamenId and tran go to the base as received, so New() with no arguments is valid.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT325ksn1ipnbsc()
            ' Neither a condition nor values are supplied, so the delete is unfiltered and clears
            ' the whole table.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT325ksn1ipnbsc01List() As T325ksn1ipnbscDlayer_SelectT325ksn1ipnbsc01ListOut
            ' No filter and no ordering are requested, so the list holds every row in no
            ' guaranteed order; sort it in the caller if order matters.
            Return New T325ksn1ipnbscDlayer_SelectT325ksn1ipnbsc01ListOut With {.T325_ksn1ipnbsclist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
