Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T112_ksn4fdsn のD層
    ''' </summary>
    Public Class T112ksn4fdsnDLayer
        Inherits DLayerBase(Of T112_ksn4fdsn)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments are forwarded unchanged. This class can clear and read its
            ' table but offers no insert.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT112ksn4fdsn01()
            ' Passing Nothing twice leaves the delete without any condition.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT112ksn4fdsn01List() As T112ksn4fdsnDLayer_SelectT112ksn4fdsn01ListOut
            ' All rows are returned with no filter or ordering. Callers needing a stable order
            ' must sort the list themselves.
            Return New T112ksn4fdsnDLayer_SelectT112ksn4fdsn01ListOut With {.T112_ksn4fdsnlist = SelectList(Nothing, Nothing, Nothing)}
        End Function

    End Class

End Namespace
