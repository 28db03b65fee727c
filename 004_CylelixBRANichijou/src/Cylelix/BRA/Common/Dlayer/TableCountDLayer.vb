Imports System.Data.SqlServerCe

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' データファイル（SDF）のテーブル構成を調べるD層（バージョンチェック用）
    ''' </summary>
    Public Class TableCountDLayer
        Inherits DLayerBase(Of Object)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' This layer takes a SqlCeTransaction, so it works on the SQL Server Compact data file
            ' and not on the server database.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' データファイルのユーザーテーブル数を取得する
        ''' </summary>
        Public Function CountSdfTable() As TableCountDLayer_CountSdfTableOut
            ' Only rows whose TABLE_TYPE is exactly TABLE are counted.
            Dim cnt As Object = ExecuteScalar("SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = @p0", {"TABLE"})
            ' A Nothing scalar becomes 0 before CInt, so an empty reply reads as no tables instead
            ' of failing the conversion.
            Return New TableCountDLayer_CountSdfTableOut With {.TableCnt = CInt(If(cnt, 0))}
        End Function

        ''' <summary>
        ''' 指定の名前のテーブルを取得する（存在しなければ空のリスト）
        ''' </summary>
        Public Function SelectSdfTable(ByVal p As TableCountDLayer_SelectSdfTableIn) As TableCountDLayer_SelectSdfTableOut
            ' The name must match exactly, and only the first value of the first row comes back,
            ' so at most one table is reported.
            Dim name As Object = ExecuteScalar("SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = @p0", {p.Table_Name})
            Dim result As New List(Of TableCountDLayer_st)
            ' A missing table leaves the list empty rather than Nothing, so callers can test Count
            ' directly.
            If name IsNot Nothing Then
                result.Add(New TableCountDLayer_st With {.Table_Name = CStr(name)})
            End If
            Return New TableCountDLayer_SelectSdfTableOut With {.TableCountDLayerList = result}
        End Function

    End Class

End Namespace
