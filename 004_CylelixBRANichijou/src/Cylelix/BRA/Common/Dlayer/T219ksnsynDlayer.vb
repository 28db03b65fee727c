Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T219_ksn_syn のD層
    ''' </summary>
    Public Class T219ksnsynDlayer
        Inherits DLayerBase(Of T219_ksn_syn)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Arguments pass straight to DLayerBase. One shared transaction lets a delete followed
            ' by inserts commit or roll back as a single step.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT219ksnsyn()
            ' No condition narrows the delete, so all rows go. Inserting afterwards with
            ' InsertT219ksnsyn refills the table from scratch.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT219ksnsyn(ByVal p As T219ksnsynDlayer_InsertT219ksnsynIn)
            ' Only the entity in the input bean is handed on. If p is Nothing, reading
            ' p.T219_ksnsyn throws before any insert.
            InsertEntity(p.T219_ksnsyn)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT219ksnsyn01List() As T219ksnsynDlayer_SelectT219ksnsynIn01ListOut
            ' The output bean is created anew on each call, so it is never Nothing. Only its list
            ' field carries the rows.
            Return New T219ksnsynDlayer_SelectT219ksnsynIn01ListOut With {.T219_ksnsynlist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
