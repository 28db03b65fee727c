Imports System.Data.SqlClient
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T500_idx のD層（サーバーの索引データベース）
    ''' </summary>
    Public Class T500idxSDLayer
        Inherits DLayerBase(Of T500_idx)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlTransaction = Nothing)
            ' The transaction passed here is what GetConnection later checks through _tran;
            ' leaving it Nothing sends every call on this instance to the shared server
            ' connection.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' トランザクションが無い場合はサーバーの共有コネクション（DBConnectionServer）を使う。
        ''' </summary>
        Protected Overrides Function GetConnection() As IDbConnection
            If _tran IsNot Nothing Then
                ' Using the transaction's own connection keeps the statement inside that
                ' transaction, so a rollback also undoes it.
                Return _tran.Connection
            End If
            Return DBConnectionServer.GetConnection()
        End Function

        ''' <summary>
        ''' 登録名・ファイル名で特定した索引を削除する
        ''' </summary>
        Public Sub DeleteT500idxS(ByVal p As T500idxSDLayer_DeleteT500idxIn)
            ' The column list and the values after it are written in the same order; keep them
            ' aligned when a key column is added or the order is changed.
            Dim w = Eq("Trkm_mei, File_mei", p.Trkm_mei, p.File_mei)
            DeleteWhere(w.Item1, w.Item2)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT500idxS(ByVal p As T500idxSDLayer_InsertT500idxIn)
            ' No existence check happens here, so whether a second row with the same 登録名 and ファイル名
            ' is accepted is left to the table itself.
            InsertEntity(p.T500_idx)
        End Sub

        ''' <summary>
        ''' ファイル名・登録名で1件取得する（無ければ Nothing）
        ''' </summary>
        Public Function SelectT500idxS(ByVal p As T500idxSDLayer_SelectT500idxIn) As T500idxSDLayer_SelectT500idxOut
            Dim w = Eq("File_mei, Trkm_mei", p.File_mei, p.Trkm_mei)
            ' The wrapper is always a new object, so callers must test its T500_idx property, not
            ' the wrapper, to detect the not-found case.
            Return New T500idxSDLayer_SelectT500idxOut With {.T500_idx = SelectOne(w.Item1, w.Item2)}
        End Function

        ''' <summary>
        ''' 全件を取得する（Trkm_mei, File_mei 順）
        ''' </summary>
        Public Function SelectT500idxS02List() As T500idxSDLayer_SelectT500idxS02ListOut
            Return New T500idxSDLayer_SelectT500idxS02ListOut With {.T500_idxlist = SelectList(Nothing, "Trkm_mei, File_mei", Nothing)}
        End Function

        ''' <summary>
        ''' 1件更新する（行はキー列の読込み時の値で特定）
        ''' </summary>
        Public Sub UpdateT500idxS(ByVal p As T500idxSDLayer_UpdateT500idxIn)
            UpdateEntity(p.T500_idx)
        End Sub

    End Class

End Namespace
