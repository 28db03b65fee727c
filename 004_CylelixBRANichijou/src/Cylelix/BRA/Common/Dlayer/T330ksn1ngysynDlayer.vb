Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T330_ksn1ngy_syn のD層
    ''' </summary>
    Public Class T330ksn1ngysynDlayer
        Inherits DLayerBase(Of T330_ksn1ngy_syn)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' The constructor forwards gamenId and tran untouched and stores nothing itself.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT330ksn1ngysyn()
            ' The condition and its values are both Nothing, so nothing restricts the delete and
            ' the table is emptied.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT330ksn1ngysyn01List() As T330ksn1ngysynDlayer_SelectT330ksn1ngysyn01ListOut
            ' No filter or ordering is requested, so every row is returned and the caller should
            ' not rely on their order.
            Return New T330ksn1ngysynDlayer_SelectT330ksn1ngysyn01ListOut With {.T330_ksn1ngysynlist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
