Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T309_ipndatacheck のD層
    ''' </summary>
    Public Class T309ipndatacheckDlayer
        Inherits DLayerBase(Of T309_ipndatacheck)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' gamenId and tran are handed to the base as given, so a caller may omit either or
            ' both arguments.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT309ipndatacheck01()
            ' Both arguments are Nothing, meaning no condition limits the delete and the whole
            ' table is cleared.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT309ipndatacheck01List() As T309ipndatacheckDlayer_SelectT309ipndatacheck01ListOut
            ' With no filter and no ordering argument, the list holds every row in whatever order
            ' the query returns them.
            Return New T309ipndatacheckDlayer_SelectT309ipndatacheck01ListOut With {.T309_ipndatachecklist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
