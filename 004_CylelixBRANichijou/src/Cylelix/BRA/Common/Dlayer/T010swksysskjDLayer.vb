Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T010_swksysskj のD層
    ''' </summary>
    Public Class T010swksysskjDLayer
        Inherits DLayerBase(Of T010_swksysskj)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments are handed to DLayerBase as given. This class offers no
            ' delete or update, only the insert and select below.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT010swksysskj(ByVal p As T010swksysskjDLayer_InsertT010swksysskjIn)
            ' Only the T010_swksysskj carried by p is written.
            InsertEntity(p.T010_swksysskj)
        End Sub

        ''' <summary>
        ''' 全件を取得する（Sysskj_date, Dnpy_main_no, Dnpy_sub_no 順）
        ''' </summary>
        Public Function SelectT010swksysskj01List() As T010swksysskjDLayer_SelectT010swksysskj01ListOut
            ' Sysskj_date sorts first, then Dnpy_main_no and Dnpy_sub_no order rows that share a
            ' date, so entries under one main number stay in sub-number order.
            Return New T010swksysskjDLayer_SelectT010swksysskj01ListOut With {.T010_swksysskjlist = SelectList(Nothing, "Sysskj_date, Dnpy_main_no, Dnpy_sub_no", Nothing)}
        End Function

    End Class

End Namespace
