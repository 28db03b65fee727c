Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T331_swk_info のD層
    ''' </summary>
    Public Class T331swkinfoDlayer
        Inherits DLayerBase(Of T331_swk_info)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' gamenId and tran go to the base as given, so both may be omitted when the class is
            ' created.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT331swkinfo()
            ' No condition and no values are passed, so the delete is unfiltered and removes every
            ' row.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT331swkinfo01List() As T331swkinfoDlayer_SelectT331swkinfo01ListOut
            ' Every row is returned in no requested order; sort in the caller if order matters.
            Return New T331swkinfoDlayer_SelectT331swkinfo01ListOut With {.T331_swkinfolist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
