Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T326_ksn1ipn_syn のD層
    ''' </summary>
    Public Class T326ksn1ipnsynDlayer
        Inherits DLayerBase(Of T326_ksn1ipn_syn)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' The constructor passes both optional arguments through unchanged and adds no logic.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT326ksn1ipnsyn()
            ' Nothing for both the condition and its values means no row is excluded from the
            ' delete.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT326ksn1ipnsyn01List() As T326ksn1ipnsynDlayer_SelectT326ksn1ipnsyn01ListOut
            ' Three Nothing arguments give no filter and no sort order, so the result contains all
            ' rows in whatever order the query returns them.
            Return New T326ksn1ipnsynDlayer_SelectT326ksn1ipnsyn01ListOut With {.T326ksn1ipnsynlist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
