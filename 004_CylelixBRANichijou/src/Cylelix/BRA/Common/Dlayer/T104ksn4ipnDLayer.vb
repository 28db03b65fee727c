Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T104_ksn4ipn のD層
    ''' </summary>
    Public Class T104ksn4ipnDLayer
        Inherits DLayerBase(Of T104_ksn4ipn)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments go to DLayerBase unchanged. Only reading is offered here.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT104ksn4ipn01List() As T104ksn4ipnDLayer_SelectT104ksn4ipn01ListOut
            ' Every argument is Nothing, so the list holds all rows with no defined order. Sort in
            ' the caller if order matters.
            Return New T104ksn4ipnDLayer_SelectT104ksn4ipn01ListOut With {.T104_ksn4ipnlist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
