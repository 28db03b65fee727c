Imports System.Runtime.CompilerServices
Imports GrapeCity.Win.MultiRow

Namespace Global.Cylelix.BRA.Common.Player
    ''' <summary>
    ''' マルチロウのコンボボックスセル操作（Nullable の条件）
    ''' </summary>
    Partial Public Module MultiRowExtensions

        ''' <summary>
        ''' 条件に合う最初の項目を選択する（条件が Nothing の項目は合わないものとする）
        ''' </summary>
        ''' <param name="cell">コンボボックスセル</param>
        ''' <param name="predicate">条件（Nullable の比較結果）</param>
        <Extension()>
        Public Sub SelectComboItem(Of T)(cell As ComboBoxCell, predicate As Func(Of T, Boolean?))
            SelectComboItem(Of T)(cell, Function(item As T) predicate(item).GetValueOrDefault())
        End Sub
    End Module
End Namespace
