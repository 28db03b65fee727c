Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T327_ksn1fdsn_bsc のD層
    ''' </summary>
    Public Class T327ksn1fdsnbscDlayer
        Inherits DLayerBase(Of T327_ksn1fdsn_bsc)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' gamenId and tran are forwarded to the base exactly as given; neither is checked
            ' here.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT327ksn1fdsnbsc()
            ' The delete has no condition or values, so it removes every row; running it inside
            ' the constructor's tran lets a rollback undo it.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT327ksn1fdsnbsc01List() As T327ksn1fdsnbscDlayer_SelectT327ksn1fdsnbsc01ListOut
            ' No ordering argument is passed, so callers must not rely on the order of the
            ' returned rows.
            Return New T327ksn1fdsnbscDlayer_SelectT327ksn1fdsnbsc01ListOut With {.T327_ksn1fdsnbsclist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
