Imports Cylelix.BRA.Common.Common

Namespace Player
Partial Public Class IM01Form

#Region "型"
    ''' <summary>取引の名称を絞り込む条件（取引の分類）</summary>
    Private Structure TorihikisakiBrMeiForFuncd
        ''' <summary>
        ''' Compared with each record's Trhk_br_mei by FindTrhkNy.
        ''' </summary>
        Public trhkBrMei As String
    End Structure

    ''' <summary>取引の内容を絞り込む条件（取引の分類・名称）</summary>
    Private Structure TorihikisakiNyMeiForFuncd
        ''' <summary>
        ''' Both fields must match for FindTrhkDtl to return True. This one is compared with
        ''' Trhk_br_mei.
        ''' </summary>
        Public trhkBrMei As String
        ''' <summary>
        ''' Compared with Trhk_ny_mei.
        ''' </summary>
        Public trhkNyMei As String
    End Structure
#End Region

#Region "メソッド"
    ''' <summary>
    ''' 取引の分類が一致するかを返す
    ''' </summary>
    Private Function FindTrhkNy(data As T005_mnnyryk, cond As TorihikisakiBrMeiForFuncd) As Boolean
        ' This is VB string equality, so a Nothing value and an empty string count as equal.
        Return data.Trhk_br_mei = cond.trhkBrMei
    End Function

    ''' <summary>
    ''' 取引の分類・名称が一致するかを返す
    ''' </summary>
    Private Function FindTrhkDtl(data As T005_mnnyryk, cond As TorihikisakiNyMeiForFuncd) As Boolean
        ' AndAlso skips the name comparison once the category differs.
        Return data.Trhk_br_mei = cond.trhkBrMei AndAlso data.Trhk_ny_mei = cond.trhkNyMei
    End Function

    ''' <summary>
    ''' 借方科目のキーワード入力を確定し、キーワード検索を始める（CellValueChanged が検索する）
    ''' </summary>
    ''' <param name="keyWord">入力されたキーワード</param>
    Private Sub BeginNyuryokuByKeyWord(keyWord As String)
        ' This is the same cell name TblNyrykJrList_CellValueChanged tests for the debit side.
        EndKeyWordEdit("CmcKrktKmkCd", keyWord)
    End Sub

    ''' <summary>
    ''' 貸方科目のキーワード入力を確定し、キーワード検索を始める（CellValueChanged が検索する）
    ''' </summary>
    ''' <param name="keyWord">入力されたキーワード</param>
    Private Sub BeginNyuryokuByKeywordForCmcKsktKmkCd(keyWord As String)
        ' This is the same cell name TblNyrykJrList_CellValueChanged tests for the credit side.
        EndKeyWordEdit("CmcKsktKmkCd", keyWord)
    End Sub

    ''' <summary>
    ''' 科目コードセルでキーワードを編集中なら編集を確定する
    ''' </summary>
    Private Sub EndKeyWordEdit(cellName As String, keyWord As String)
        Dim cell As GrapeCity.Win.MultiRow.Cell = TblNyrykJrList.CurrentCell
        ' Nothing happens when no cell is current or another cell is, so a debit keyword is
        ' ignored while the credit cell is current.
        If cell Is Nothing OrElse cell.Name <> cellName Then
            Return
        End If
        ' The edit is committed only when the trimmed editor text equals keyWord, such as " ｱｲ "
        ' against "ｱｲ". Otherwise editing continues.
        If Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(ConverNullToEmpty(cell.EditedFormattedValue)) = keyWord Then
            TblNyrykJrList.EndEdit()
        End If
    End Sub
#End Region

End Class
End Namespace
