Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Partial Public Class FH01Form

    ''' <summary>
    ''' 確定：選択中の仕訳をキーワード付きの仕訳事例として登録する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim methodname As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodname, "METHOD_START", Nothing, Nothing)

            'キーワードの入力チェック
            Dim kwdMei As String = NXStringUtil.Trim(TxtKwd.Text)
            ' The keyword is trimmed first, so a keyword of only spaces counts as empty and is
            ' rejected with focus returned to the box.
            If "".Equals(kwdMei) Then
                BRAMsgBox.Show(Me, "AZM000E", New String() {"キーワード"})
                TxtKwd.Focus()
                Exit Sub
            End If
            ' Keywords that IsStringSurrogate flags are rejected before anything is read or
            ' written.
            If New NichijouCommonPLayer().IsStringSurrogate(kwdMei) Then
                BRAMsgBox.Show(Me, "AZM022E")
                TxtKwd.Focus()
                Exit Sub
            End If

            Dim fLayer As New FH01Flayer
            '事例番号は登録済みの最大番号の次
            Dim registered As List(Of T003_swkjr) = fLayer.SelectFH01FormData()
            ' The new case number is one past the highest already registered. For example,
            ' registered numbers 1, 2 and 7 give 8, and an empty or missing list gives 1. Gaps are
            ' never reused.
            Dim swkjrNo As Integer = 1
            If registered IsNot Nothing AndAlso registered.Count > 0 Then
                swkjrNo = registered.Max(Function(s) s.Swkjr_no) + 1
            End If

            ' Every line of _swkjrList gets the same case number, with sub-numbers 1, 2, 3… in
            ' list order. Each line also gets the keyword, _swkKbn, a usage count of 0 and the
            ' current user id.
            For i As Integer = 0 To _swkjrList.Count - 1
                Dim swkjr As T003_swkjr = _swkjrList(i)
                swkjr.Swkjr_no = swkjrNo
                swkjr.Swkjr_sub_no = i + 1
                swkjr.Kwd_mei = kwdMei
                swkjr.Swk_kbn = _swkKbn
                '単一・複合の区分が未設定なら行数で決める
                If swkjr.Fkg_kbn = 0 Then
                    swkjr.Fkg_kbn = If(_swkjrList.Count = 1, 1, 2)
                End If
                swkjr.Swkjr_cnt = 0
                swkjr.Sishksnusr_mei = UserInfo.UserId
            Next

            ' The rows are inserted only after all of them are filled in. If the insert throws,
            ' the catch runs, and the form stays open with its session entries intact.
            fLayer.InsertFH01FormData(_swkjrList)

            ' The flag reset, the session cleanup and the close happen only after a successful
            ' insert.
            _isKousin = False
            BRASession.RemoveAttribute("NCJ.IF_FH01SwkList")
            BRASession.RemoveAttribute("NCJ.IF_SwkKbn")
            Me.Close()

        Catch ex As Exception
            _logger.WriteErrorLog(methodname, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodname, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

End Class
End Namespace
