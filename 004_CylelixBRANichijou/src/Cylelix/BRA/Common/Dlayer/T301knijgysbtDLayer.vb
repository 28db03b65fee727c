Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Global.Cylelix.BRA.Common.Dlayer

    ''' <summary>
    ''' T301_knijgysbt のD層
    ''' </summary>
    Public Class T301knijgysbtDLayer
        Inherits DLayerBase(Of T301_knijgysbt)

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="tran">トランザクション（Nothing の場合は共有コネクション）</param>
        Public Sub New(Optional ByVal gamenId As String = Nothing, Optional ByVal tran As SqlCeTransaction = Nothing)
            ' Arguments are forwarded unchanged. A shared transaction lets the list read and later
            ' updates work on the same data.
            MyBase.New(gamenId, tran)
        End Sub

        ''' <summary>
        ''' 全件を削除する
        ''' </summary>
        Public Sub DeleteT301knijgysbt01()
            ' Both arguments are Nothing, so every row is deleted with no condition.
            DeleteWhere(Nothing, Nothing)
        End Sub

        ''' <summary>
        ''' 1件追加する
        ''' </summary>
        Public Sub InsertT301knijgysbt(ByVal p As T301knijgysbtDLayer_InsertT301knijgysbtIn)
            ' Only the entity in the input bean reaches the base class. A Nothing p throws when
            ' its member is read.
            InsertEntity(p.T301_knijgysbt)
        End Sub

        ''' <summary>
        ''' 全件を取得する（Kaik_nen_date 順）
        ''' </summary>
        Public Function SelectT301knijgysbt01List() As T301knijgysbtDLayer_SelectT301knijgysbt01ListOut
            ' Kaik_nen_date is the only sort key passed, so rows with equal values get no
            ' tie-break from this call. The wrapper bean is always new.
            Return New T301knijgysbtDLayer_SelectT301knijgysbt01ListOut With {.T301_knijgysbtlist = SelectList(Nothing, "Kaik_nen_date", Nothing)}
        End Function

        ''' <summary>
        ''' 1件更新する（行はキー列の読込み時の値で特定）
        ''' </summary>
        Public Sub UpdateT301knijgysbt(ByVal p As T301knijgysbtDLayer_UpdateT301knijgysbtIn)
            ' Hand back an entity taken from the list above and edited. The row is found by key
            ' values as they were read, so editing keys does not retarget the update.
            UpdateEntity(p.T301_knijgysbt)
        End Sub

    End Class

End Namespace
