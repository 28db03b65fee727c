Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T100_asnkst のD層
    ''' </summary>
    Public Class T100asnkstDLayer
        Inherits DLayerBase(Of T100_asnkst)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments are forwarded as given. This class is read-only, with a
            ' single select.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT100asnkst01List() As T100asnkstDLayer_SelectT100asnkst01ListOut
            ' No filter, order or parameters, so every row is returned and callers must not depend
            ' on the row order.
            Return New T100asnkstDLayer_SelectT100asnkst01ListOut With {.T100_asnkstlist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
