Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T115_gnkknr のD層
    ''' </summary>
    Public Class T115gnkknrDLayer
        Inherits DLayerBase(Of T115_gnkknr)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Both optional arguments are forwarded as given. This class reads and updates but
            ' offers no insert or delete.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を取得する
        ''' </summary>
        Public Function SelectT115gnkknr01List() As T115gnkknrDLayer_SelectT115gnkknr01ListOut
            ' No filter, order or parameters, so every row comes back in an order callers cannot
            ' rely on.
            Return New T115gnkknrDLayer_SelectT115gnkknr01ListOut With {.T115_gnkknrlist = SelectList(Nothing, Nothing, Nothing)}
        End Function

        ''' <summary>
        ''' 1件更新する（行はキー列の読込み時の値で特定）
        ''' </summary>
        Public Sub UpadateT115gnkknr(ByVal p As T115gnkknrDLayer_UpadateT115gnkknrIn)
            ' Pass an entity from SelectT115gnkknr01List, since the row to change is found by key
            ' values captured when it was read.
            UpdateEntity(p.T115_gnkknr)
        End Sub

    End Class

End Namespace
