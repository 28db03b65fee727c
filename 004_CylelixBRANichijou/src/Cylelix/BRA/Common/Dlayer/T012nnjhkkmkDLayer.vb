Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T012_nnjhkkmk のD層
    ''' </summary>
    Public Class T012nnjhkkmkDLayer
        Inherits DLayerBase(Of T012_nnjhkkmk)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments are forwarded unchanged. This class only reads and offers no
            ' insert, update or delete.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT012nnjhkkmk01List() As T012nnjhkkmkDLayer_SelectT012nnjhkkmk01ListOut
            ' All three arguments are Nothing, meaning no filter, no ordering and no parameters.
            ' Every row is returned in whatever order the database yields, so callers that need an
            ' order must sort the list themselves.
            Return New T012nnjhkkmkDLayer_SelectT012nnjhkkmk01ListOut With {.T012_nnjhkkmklist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
