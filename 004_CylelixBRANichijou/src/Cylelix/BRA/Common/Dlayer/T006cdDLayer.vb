Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T006_cd のD層
    ''' </summary>
    Public Class T006cdDLayer
        Inherits DLayerBase(Of T006_cd)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments are forwarded as given, and this class adds no state of its
            ' own.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を取得する（Code_kbn, Hj_jun_no, In_cd 順）
        ''' </summary>
        Public Function SelectT006cd01List() As T006cdDLayer_SelectT006cd01ListOut
            ' Code_kbn sorts first, so each code group stays together. Within a group Hj_jun_no
            ' sets the order and In_cd breaks ties.
            Return New T006cdDLayer_SelectT006cd01ListOut With {.T006_cdlist = SelectList(Nothing, "Code_kbn, Hj_jun_no, In_cd", Nothing)}
        End Function

        ''' <summary>
        ''' コード区分が一致するコードを表示順に取得する
        ''' </summary>
        Public Function SelectT006cdList(ByVal p As T006cdDLayer_SelectT006cdListIn) As T006cdDLayer_SelectT006cdListOut
            ' Eq yields a pair: Item1 is the condition text for Code_kbn and Item2 the matching
            ' parameter values, which must be passed together.
            Dim w = Eq("Code_kbn", p.Code_kbn)
            ' Code_kbn is left out of the ordering here, unlike SelectT006cd01List, because the
            ' filter makes it the same on every returned row.
            Return New T006cdDLayer_SelectT006cdListOut With {.T006_cdlist = SelectList(w.Item1, "Hj_jun_no, In_cd", w.Item2)}
        End Function

    End Class

End Namespace
