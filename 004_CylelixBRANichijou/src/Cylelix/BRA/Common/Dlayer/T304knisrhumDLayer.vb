Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T304_knisrhum のD層
    ''' </summary>
    Public Class T304knisrhumDLayer
        Inherits DLayerBase(Of T304_knisrhum)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both arguments are forwarded unchanged. One shared transaction lets a full delete
            ' and the inserts that follow commit or roll back together.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT304knisrhum01()
            ' With no condition, every row is removed. Calling InsertT304knisrhum afterwards
            ' refills the table.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT304knisrhum(ByVal p As T304knisrhumDLayer_InsertT304knisrhumIn)
            ' Only the entity inside the input bean is handed on. A Nothing p throws when
            ' p.T304_knisrhum is read.
            InsertEntity(p.T304_knisrhum)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT304knisrhum01List() As T304knisrhumDLayer_SelectT304knisrhum01ListOut
            ' The output bean is created anew each time and is never Nothing. Its list field
            ' carries whatever the query returns.
            Return New T304knisrhumDLayer_SelectT304knisrhum01ListOut With {.T304_knisrhumlist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
