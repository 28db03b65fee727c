Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T013_skkymnnyryk のD層
    ''' </summary>
    Public Class T013skkymnnyrykDLayer
        Inherits DLayerBase(Of T013_skkymnnyryk)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments go to DLayerBase unchanged. This class offers reading only,
            ' with no insert, update or delete.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT013skkymnnyryk01List() As T013skkymnnyrykDLayer_SelectT013skkymnnyryk01ListOut
            ' With no filter, order or parameters, the list holds every row in an unspecified
            ' order, so any sorting is left to the caller.
            Return New T013skkymnnyrykDLayer_SelectT013skkymnnyryk01ListOut With {.T013_skkymnnyryklist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
