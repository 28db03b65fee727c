Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T307_ipnsrms のD層
    ''' </summary>
    Public Class T307ipnsrmsDlayer
        Inherits DLayerBase(Of T307_ipnsrms)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' gamenId and tran are forwarded to the base unchanged, so New() with no arguments is
            ' valid; nothing is checked here.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT307ipnsrms01()
            ' No condition and no parameter values are given, so nothing narrows the delete and
            ' every row in the table goes.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT307ipnsrms(ByVal p As T307ipnsrmsDlayer_InsertT307ipnsrmsIn)
            ' Only the entity held in p is passed on, so a Nothing p throws before any database
            ' work starts.
            InsertEntity(p.T307_ipnsrms)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT307ipnsrms01List() As T307ipnsrmsDlayer_SelectT307ipnsrms01ListOut
            ' Nothing as the second argument asks for no ordering, unlike the T500 list, so
            ' callers should not rely on row order.
            Return New T307ipnsrmsDlayer_SelectT307ipnsrms01ListOut With {.T307_ipnsrmslist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
