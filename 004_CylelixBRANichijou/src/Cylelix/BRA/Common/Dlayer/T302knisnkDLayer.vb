Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T302_knisnk のD層
    ''' </summary>
    Public Class T302knisnkDLayer
        Inherits DLayerBase(Of T302_knisnk)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both arguments go unchanged to DLayerBase. Share one transaction so that clearing
            ' and refilling the table commit or roll back together.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT302knisnk01()
            ' No condition narrows the delete, so every row goes. Following it with
            ' InsertT302knisnk per row rebuilds the table.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT302knisnk(ByVal p As T302knisnkDLayer_InsertT302knisnkIn)
            ' If p is Nothing, reading p.T302_knisnk throws here before any insert is attempted.
            InsertEntity(p.T302_knisnk)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT302knisnk01List() As T302knisnkDLayer_SelectT302knisnk01ListOut
            ' The output bean is built fresh each call, so it is never Nothing. Only its list
            ' field reflects the rows read.
            Return New T302knisnkDLayer_SelectT302knisnk01ListOut With {.T302_knisnklist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
