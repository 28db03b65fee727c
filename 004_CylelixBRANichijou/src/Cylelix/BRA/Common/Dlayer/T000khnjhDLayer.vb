Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T000_khnjh のD層
    ''' </summary>
    Public Class T000khnjhDLayer
        Inherits DLayerBase(Of T000_khnjh)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both arguments go straight to the base class, and this class adds no fields, so
            ' every method below runs on whatever connection or transaction the base set up here.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT000khnjh()
            ' Passing Nothing for both the condition and its parameters gives the delete no
            ' filter, which is how every row is removed.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT000khnjh(ByVal p As T000khnjhDLayer_InsertT000khnjhIn)
            ' Only the wrapped entity is handed on; the In object carries nothing else that this
            ' method uses.
            InsertEntity(p.T000_khnjh)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT000khnjh01List() As T000khnjhDLayer_SelectT000khnjh01ListOut
            ' All three SelectList arguments are Nothing: no filter, no parameters and no order
            ' columns, unlike the ordered list queries of the other D layers.
            Return New T000khnjhDLayer_SelectT000khnjh01ListOut With {.T000_khnjhlist = SelectList(Nothing, Nothing, Nothing)}
        End Function

        ''' <summary>
        ''' 1件更新する（行はキー列の読込み時の値で特定）
        ''' </summary>
        Public Sub UpdateT000khnjh(ByVal p As T000khnjhDLayer_UpdateT000khnjhIn)
            UpdateEntity(p.T000_khnjh)
        End Sub

    End Class

End Namespace
