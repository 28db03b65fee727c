Imports System.Data.SqlServerCe

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' データファイルのバージョンアップ用 DDL を実行するD層
    ''' </summary>
    Public Class TableDdlDLayer
        Inherits DLayerBase(Of Object)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' DDL（変換定義の SQL）をそのまま実行する
        ''' </summary>
        ''' <param name="ddl">DDL</param>
        Public Sub ExecuteDdl(ByVal ddl As String)
            ExecuteSql(ddl, Nothing)
        End Sub

    End Class

End Namespace
