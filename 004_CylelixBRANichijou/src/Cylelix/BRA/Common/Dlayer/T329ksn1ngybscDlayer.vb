Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T329_ksn1ngy_bsc のD層
    ''' </summary>
    Public Class T329ksn1ngybscDlayer
        Inherits DLayerBase(Of T329_ksn1ngy_bsc)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' gamenId and tran reach the base unchanged, so an instance can be built with neither
            ' argument.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT329ksn1ngybsc()
            ' Nothing is passed for both the condition and its values, so every row is deleted.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT329ksn1ngybsc01List() As T329ksn1ngybscDlayer_SelectT329ksn1ngybsc01ListOut
            ' With no filter and no sort column given, the list holds all rows and their order is
            ' not fixed by this call.
            Return New T329ksn1ngybscDlayer_SelectT329ksn1ngybsc01ListOut With {.T329_ksn1ngybsclist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
