Imports System.Text
Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Player
    ''' <summary>
    ''' キーワード科目検索ダイアログ
    ''' </summary>
    ''' <remarks>
    ''' 科目コード欄に入力されたキーワード（InputValue）で、KnjKmkList の勘定科目のうち
    ''' カナキーワード・ローマ字キーワードがその文字で始まるものを一覧表示する。
    ''' 選んだ科目は SelectedKnjKmkInfo に返す（閉じた場合は Nothing）。
    ''' 全角・半角、大文字・小文字は区別しない。
    ''' </remarks>
    Public Class KeyWordKmkDialogForm

#Region "メンバー変数"
        ''' <summary>
        ''' The logger is named after the declaring type, which is read by reflection when the field
        ''' is initialised.
        ''' </summary>
        Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
        ''' <summary>
        ''' 一覧に表示している科目（一覧の行と同じ順番）
        ''' </summary>
        Private _hitList As New List(Of T002_knjkmk)
#End Region

#Region "プロパティ"
        ''' <summary>
        ''' 検索キーワード
        ''' </summary>
        Public Property InputValue As String

        ''' <summary>
        ''' 検索対象の勘定科目
        ''' </summary>
        Public Property KnjKmkList As List(Of T002_knjkmk)

        ''' <summary>
        ''' 選択された勘定科目（未選択は Nothing）
        ''' </summary>
        Public Property SelectedKnjKmkInfo As KnjKmkInfo
#End Region

#Region "メソッド"
        ''' <summary>
        ''' キーワードに一致する勘定科目を取得する
        ''' </summary>
        ''' <param name="keyword">キーワード</param>
        ''' <param name="knjKmkList">検索対象の勘定科目</param>
        ''' <returns>カナキーワードまたはローマ字キーワードがキーワードで始まる科目（元の順番）</returns>
        Public Shared Function SearchKnjKmk(keyword As String, knjKmkList As List(Of T002_knjkmk)) As List(Of T002_knjkmk)
            Dim result As New List(Of T002_knjkmk)
            ' The keyword is normalised before the length check, so a keyword of only spaces
            ' returns no hits, and so does a Nothing list.
            Dim key As String = NormalizeKeyword(keyword)
            If key.Length = 0 OrElse knjKmkList Is Nothing Then
                Return result
            End If
            For Each knjkmk As T002_knjkmk In knjKmkList
                ' Both sides go through the same normalisation before an ordinal prefix test.
                ' Keyword "ｹﾞﾝ" becomes "ゲン" and matches a kana keyword "ゲンキン…"; "ab" and "ＡＢ"
                ' both become "AB". Hiragana and katakana are not folded into each other. A
                ' subject whose two keywords are both empty never matches, because the key is
                ' non-empty.
                If NormalizeKeyword(knjkmk.Kwd_kana_mei).StartsWith(key, StringComparison.Ordinal) OrElse
                    NormalizeKeyword(knjkmk.Kwd_roman_mei).StartsWith(key, StringComparison.Ordinal) Then
                    result.Add(knjkmk)
                End If
            Next
            Return result
        End Function

        ''' <summary>
        ''' 比較用に、全角英数・半角カナを揃え、大文字にする
        ''' </summary>
        Private Shared Function NormalizeKeyword(value As String) As String
            If String.IsNullOrEmpty(value) Then
                Return String.Empty
            End If
            ' Trim runs before FormKC and upper-casing; String.Trim also removes the full-width
            ' space U+3000.
            Return value.Trim().Normalize(NormalizationForm.FormKC).ToUpperInvariant()
        End Function

        ''' <summary>
        ''' 選択行の科目を返して閉じる
        ''' </summary>
        Private Sub DecideSelection()
            ' With no selected row (an empty list, or the selection cleared), nothing happens and
            ' the dialog stays open.
            If LsvKmkList.SelectedIndices.Count = 0 Then
                Return
            End If
            ' The selected row index is used directly on _hitList. This works because Load adds
            ' the rows in _hitList order; sorting or reordering the list view would break that
            ' pairing.
            Dim knjkmk As T002_knjkmk = _hitList(LsvKmkList.SelectedIndices(0))
            Dim info As New KnjKmkInfo
            info.KnjKmkCd = knjkmk.Kmk_cd
            info.KnjKmkMei = knjkmk.Kmk_mei
            info.HjkmkCd = knjkmk.Hj_kmk_cd
            info.HjkmkMei = knjkmk.Hj_kmk_mei
            SelectedKnjKmkInfo = info
            ' DialogResult is set before Close, so the caller of ShowDialog sees OK and reads
            ' SelectedKnjKmkInfo. The cancel path leaves the result Nothing.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End Sub
#End Region

#Region "イベント処理"
        ''' <summary>
        ''' ロード処理
        ''' </summary>
        Private Sub KeyWordKmkDialogForm_Load(sender As Object, e As EventArgs) Handles Me.Load
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")
                ' Cleared on every load, so a reused form instance never hands back a choice from
                ' an earlier showing.
                SelectedKnjKmkInfo = Nothing
                LblKeyword.Text = "キーワード：" & InputValue
                ' _hitList is replaced before the rows are built from it, which keeps row index i
                ' equal to _hitList(i).
                _hitList = SearchKnjKmk(InputValue, KnjKmkList)

                LsvKmkList.BeginUpdate()
                LsvKmkList.Items.Clear()
                For Each knjkmk As T002_knjkmk In _hitList
                    Dim item As New ListViewItem(knjkmk.Kmk_cd)
                    item.SubItems.Add(knjkmk.Kmk_mei)
                    item.SubItems.Add(knjkmk.Hj_kmk_cd)
                    item.SubItems.Add(knjkmk.Hj_kmk_mei)
                    LsvKmkList.Items.Add(item)
                Next
                LsvKmkList.EndUpdate()

                ' The first hit is preselected so that Enter, or the confirm button, works at once
                ' without a click.
                If LsvKmkList.Items.Count > 0 Then
                    LsvKmkList.Items(0).Selected = True
                    LsvKmkList.Items(0).Focused = True
                End If
                ' Confirm is enabled only when there is at least one hit.
                BtnEnter.Enabled = LsvKmkList.Items.Count > 0
                ' Focus goes to the list, so arrow keys move the selection and Enter reaches
                ' LsvKmkList_KeyDown.
                Me.ActiveControl = LsvKmkList
            Catch ex As Exception
                ' The error is logged with the form's message code and passed to
                ' BRAExceptionHandler with this form as owner; the dialog is not closed here.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' 確定ボタン押下
        ''' </summary>
        Private Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")
                ' All confirm paths (button, double-click, Enter) arrive here, so logging and
                ' error handling happen in one place.
                DecideSelection()
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' 閉じるボタン押下
        ''' </summary>
        Private Sub BtnEsc_Click(sender As Object, e As EventArgs) Handles BtnEsc.Click
            ' The cancel path clears any result and reports Cancel to the caller of ShowDialog.
            SelectedKnjKmkInfo = Nothing
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End Sub

        ''' <summary>
        ''' 一覧のダブルクリックで確定する
        ''' </summary>
        Private Sub LsvKmkList_DoubleClick(sender As Object, e As EventArgs) Handles LsvKmkList.DoubleClick
            ' The double-click is routed through the confirm button's click rather than calling
            ' DecideSelection, so it gets the same logging and error handling.
            BtnEnter.PerformClick(sender, e)
        End Sub

        ''' <summary>
        ''' 一覧で Enter キーを押すと確定する
        ''' </summary>
        Private Sub LsvKmkList_KeyDown(sender As Object, e As KeyEventArgs) Handles LsvKmkList.KeyDown
            ' KeyData must equal Enter exactly, so Shift+Enter or Ctrl+Enter is not treated as
            ' confirm.
            If e.KeyData = Keys.Enter Then
                ' Marking the key handled stops the list view from processing Enter further before
                ' the confirm runs.
                e.Handled = True
                BtnEnter.PerformClick(sender, e)
            End If
        End Sub
#End Region
    End Class
End Namespace
