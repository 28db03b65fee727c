' Handles the menu and account-setting buttons and the collapsible grid TblKshznList of AC01Form.
' Both buttons first commit any pending grid edit, then either leave at once or ask through
' BRAMsgBox whether to run BtnTrk_Click first. The account-setting path then shows AB01Form
' modally and runs AC01Form_Load again. Grid rows form a three-level tree read from each row's
' MultiRowTagInfo Tag: a Kmk_cd of three spaces marks a top row, a set Kmk_cd with a Hj_kmk_cd of
' three spaces marks a middle row, and both set marks a leaf row. RootIconState in the Tag holds
' the expand state (2 with the minus icon, 1 with the plus icon), and clicks, double clicks and
' the combo box all walk this tree, relying on each group's rows being stored next to each other.
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Player


Namespace Player

    Partial Public Class AC01Form
        Inherits BRABaseForm

#Region "プライベート変数"

#End Region

        ''' <summary>
        ''' Leaves the screen, offering to register first. Focus is taken off the grid, and EndEdit
        ''' then commits any cell still being edited, so the checks below see the typed value. A
        ''' disabled grid, or a True result from CheckonBtnMenuClick, closes the form at once
        ''' without a prompt.
        ''' </summary>
        Private Sub BtnMenu_Click(sender As Object, e As EventArgs) Handles BtnMenu.Click
            ' メソッド名取得
            Dim mName As String = MethodBase.GetCurrentMethod().Name
            ' Exit Sub inside Try still runs Finally, so the end log is written on every path,
            ' including the early closes.
            Try
                BtnMenu.Focus()
                ' メソッド開始ログ出力
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)

                TblKshznList.EndEdit()
                If TblKshznList.Enabled = False Then
                    Me.Close()
                    Exit Sub
                End If

                If CheckonBtnMenuClick() Then
                    Me.Close()
                    Exit Sub
                End If

                ' パラメータ設定
                Dim result As DialogResult = BRAMsgBox.Show(Me, "AZM035I", New String() {})
                ' Yes registers through BtnTrk_Click and closes only when CheckonBtnTrkClick
                ' returns True; a False check keeps the form open. Cancel also stays open, and any
                ' other answer, such as No, closes without calling BtnTrk_Click.
                If result = DialogResult.Yes Then
                    If CheckonBtnTrkClick() Then
                        ' Nothing is passed for both sender and e, so the register handler is
                        ' called directly and must not depend on its arguments.
                        BtnTrk_Click(Nothing, Nothing)
                        Me.Close()
                    Else
                        Exit Sub
                    End If
                ElseIf result = DialogResult.Cancel Then
                    Exit Sub
                Else
                    Me.Close()
                End If
            Catch ex As Exception
                ' 例外ログ出力
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                ' 例外ハンドラ
                Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
            Finally
                ' メソッド終了ログ出力
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' CellContentClickイベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub TblKshznList_CellContentClick(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblKshznList.CellContentClick
            ' メソッド名取得
            Dim mName As String = MethodBase.GetCurrentMethod().Name
            Try
                ' メソッド開始ログ出力
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)
                ' Ignores clicks outside row cells, such as headers, and grids with no selected
                ' row. The clicked row is then made selected before its Tag is read through
                ' SelectedRows(0).
                If TblKshznList.SelectedRows.Count < 1 OrElse e.Scope <> GrapeCity.Win.MultiRow.CellScope.Row Then
                    Exit Sub
                End If
                TblKshznList.Rows(e.RowIndex).Selected = True

                Dim currentTag As MultiRowTagInfo = DirectCast(TblKshznList.SelectedRows(0).Tag, MultiRowTagInfo)
                ' Top-row toggle: only a click on ImcIcon1 in a row whose Kmk_cd is three spaces
                ' reaches here. State 2 collapses and state 1 expands; any other state value
                ' changes nothing.
                If String.Equals(currentTag.CurrentKmk.Kmk_cd, "   ") Then
                    If String.Equals(e.CellName, "ImcIcon1") Then
                        If currentTag.RootIconState = 2 Then
                            currentTag.RootIconState = 1
                            TblKshznList.SelectedRows(0).Cells("ImcIcon1").Value = My.Resources.icnPlus
                            'ティアID1行をすべて-行
                            For i As Integer = e.RowIndex + 1 To TblKshznList.RowCount - 1
                                Dim examTag As MultiRowTagInfo = DirectCast(TblKshznList.Rows(i).Tag, MultiRowTagInfo)
                                If Not String.Equals(examTag.CurrentKmk.Kmk_main_cd, currentTag.CurrentKmk.Kmk_main_cd) Then
                                    Exit For
                                End If
                                TblKshznList.Rows(i).Visible = False
                            Next
                        ElseIf currentTag.RootIconState = 1 Then
                            currentTag.RootIconState = 2
                            TblKshznList.SelectedRows(0).Cells("ImcIcon1").Value = My.Resources.icnMinus
                            'ティアID1行をすべて+行
                            For i As Integer = e.RowIndex + 1 To TblKshznList.RowCount - 1
                                Dim examTag As MultiRowTagInfo = DirectCast(TblKshznList.Rows(i).Tag, MultiRowTagInfo)
                                Dim kmk As T002_knjkmk = examTag.CurrentKmk
                                If Not String.Equals(kmk.Kmk_main_cd, currentTag.CurrentKmk.Kmk_main_cd) Then
                                    Exit For
                                End If
                                TblKshznList.Rows(i).Visible = True
                                If Not String.Equals(kmk.Kmk_cd, "   ") AndAlso String.Equals(kmk.Hj_kmk_cd, "   ") Then
                                    '小科目行（親の+ON）「-」を、それ以外は「+」を 
                                    If examTag.RootIconState = 1 Then
                                        examTag.RootIconState = 2
                                        TblKshznList.Rows(i).Cells("ImcIcon2").Value = My.Resources.icnMinus
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If

                ' Middle-row toggle on ImcIcon2. A top row never enters this branch because its
                ' Kmk_cd is three spaces, so one click changes at most one level of the tree.
                If Not String.Equals(currentTag.CurrentKmk.Kmk_cd, "   ") AndAlso String.Equals(currentTag.CurrentKmk.Hj_kmk_cd, "   ") _
                    AndAlso String.Equals(e.CellName, "ImcIcon2") Then
                    If currentTag.RootIconState = 2 Then
                        'ティアID5行をすべて-行
                        currentTag.RootIconState = 1
                        TblKshznList.CurrentRow.Cells("ImcIcon2").Value = My.Resources.icnPlus
                        ' Collapsing hides only this middle row's leaves. The scan stops at the
                        ' first row whose Kmk_main_cd, Kmk_sub_cd or Kmk_cd differs, or whose
                        ' Hj_kmk_cd is three spaces, which is the next middle row. Example: a
                        ' middle row at 4, leaves at 5 and 6 and another middle row at 7: rows 5
                        ' and 6 are hidden.
                        For i As Integer = e.RowIndex + 1 To TblKshznList.RowCount - 1
                            Dim examKmk As T002_knjkmk = DirectCast(TblKshznList.Rows(i).Tag, MultiRowTagInfo).CurrentKmk
                            If Not String.Equals(examKmk.Kmk_main_cd, currentTag.CurrentKmk.Kmk_main_cd) OrElse
                               Not String.Equals(examKmk.Kmk_sub_cd, currentTag.CurrentKmk.Kmk_sub_cd) OrElse
                               Not String.Equals(examKmk.Kmk_cd, currentTag.CurrentKmk.Kmk_cd) OrElse
                               String.Equals(examKmk.Hj_kmk_cd, "   ") Then
                                Exit For
                            End If
                            TblKshznList.Rows(i).Visible = False
                        Next
                    ElseIf currentTag.RootIconState = 1 Then
                        currentTag.RootIconState = 2
                        TblKshznList.CurrentRow.Cells("ImcIcon2").Value = My.Resources.icnMinus
                        ' Expanding uses the same stop rule, so it reveals exactly the leaves the
                        ' collapse hid. The parent top row's state and icon are left as they are.
                        For i As Integer = e.RowIndex + 1 To TblKshznList.RowCount - 1
                            Dim examKmk As T002_knjkmk = DirectCast(TblKshznList.Rows(i).Tag, MultiRowTagInfo).CurrentKmk
                            If Not String.Equals(examKmk.Kmk_main_cd, currentTag.CurrentKmk.Kmk_main_cd) OrElse
                               Not String.Equals(examKmk.Kmk_sub_cd, currentTag.CurrentKmk.Kmk_sub_cd) OrElse
                               Not String.Equals(examKmk.Kmk_cd, currentTag.CurrentKmk.Kmk_cd) OrElse
                               String.Equals(examKmk.Hj_kmk_cd, "   ") Then
                                Exit For
                            End If
                            TblKshznList.Rows(i).Visible = True
                        Next
                    End If
                End If

            Catch ex As Exception
                ' 例外ログ出力
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                ' 例外ハンドラ
                Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
            Finally
                ' メソッド終了ログ出力
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' 科目区分コンボ変更イベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub CmbKmkKbn_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbKmkKbn.SelectionChangeCommitted
            ' メソッド名取得
            Dim mName As String = MethodBase.GetCurrentMethod().Name
            Try
                ' メソッド開始ログ出力
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)
                '科目区分コンボで選択した値の項目へスクロール
                Dim selectVal As String = CmbKmkKbn.SelectedValue.ToString()
                ' Finds the first top row (Kmk_cd of three spaces) whose Kmk_main_cd equals the
                ' combo's SelectedValue as text, selects it and scrolls it to the top of the view.
                ' A null SelectedValue throws in ToString and goes to the Catch handler. With no
                ' match, only the final focus call changes anything.
                For rowIndex As Integer = 0 To TblKshznList.Rows.Count - 1
                    Dim examTag As MultiRowTagInfo = DirectCast(TblKshznList.Rows(rowIndex).Tag, MultiRowTagInfo)
                    If String.Equals(examTag.CurrentKmk.Kmk_main_cd, selectVal) AndAlso
                             String.Equals(examTag.CurrentKmk.Kmk_cd, "   ") Then
                        TblKshznList.Rows(rowIndex).Selected = True
                        TblKshznList.FirstDisplayedCellPosition = New GrapeCity.Win.MultiRow.CellPosition(rowIndex, 0)
                        '科目選択
                        If rowIndex + 1 < TblKshznList.Rows.Count AndAlso
                                       Not TblKshznList.Rows(rowIndex + 1).Cells("TbcZanko").Value Is "" Then
                            ' The search for the first TbcZanko cell that is both selectable and
                            ' visible is not limited to the chosen group. If every row of that
                            ' group is collapsed or not selectable, the cursor lands in a later
                            ' group.
                            For target As Integer = rowIndex + 1 To TblKshznList.Rows.Count - 1
                                If TblKshznList.Rows(target).Cells("TbcZanko").Selectable And
                                   TblKshznList.Rows(target).Cells("TbcZanko").Visible Then
                                    'カーソルを残高項目にする
                                    TblKshznList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(target, "TbcZanko")
                                    Exit For
                                End If
                            Next
                        End If
                        ' Stops after the first matching top row, so any later top row with the
                        ' same Kmk_main_cd is never the target.
                        Exit For
                    End If
                Next

                '一覧フォースフォーカス
                TblKshznList.Focus()

            Catch ex As Exception
                ' 例外ログ出力
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                ' 例外ハンドラ
                Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
            Finally
                ' メソッド終了ログ出力
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' Opens AB01Form, then reloads this screen. When CheckOnBtnKmkStClick returns True, the
        ''' dialog opens at once. Otherwise the same Yes/No/Cancel prompt as BtnMenu_Click decides:
        ''' Yes needs CheckonBtnTrkClick to pass and runs BtnTrk_Click first, Cancel or a failed
        ''' check returns without opening anything, and any other answer opens AB01Form without
        ''' registering.
        ''' </summary>
        Private Sub BtnKmkSt_Click(sender As Object, e As EventArgs) Handles BtnKmkSt.Click
            ' メソッド名取得
            Dim mName As String = MethodBase.GetCurrentMethod().Name
            Try
                BtnKmkSt.Focus()
                ' メソッド開始ログ出力
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)
                TblKshznList.EndEdit()
                If CheckOnBtnKmkStClick() Then
                    Dim nextScreen As New AB01Form()
                    ' ShowDialog blocks until AB01Form closes. A form shown modally is not
                    ' disposed when it closes, so Dispose releases it explicitly.
                    nextScreen.ShowDialog()
                    nextScreen.Dispose()
                Else
                    ' パラメータ設定
                    Dim result As DialogResult = BRAMsgBox.Show(Nothing, "AZM035I", New String() {})
                    If result = DialogResult.Yes Then
                        If CheckonBtnTrkClick() Then
                            BtnTrk_Click(Nothing, Nothing)
                            ' If this form has been disposed by the time BtnTrk_Click returns, the
                            ' dialog and the reload are both skipped.
                            If Me.IsDisposed Then Exit Sub
                            Dim nextScreen As New AB01Form()
                            nextScreen.ShowDialog()
                            nextScreen.Dispose()
                        Else
                            Exit Sub
                        End If
                    ElseIf result = DialogResult.Cancel Then
                        Exit Sub
                    Else
                        Dim nextScreen As New AB01Form()
                        nextScreen.ShowDialog()
                        nextScreen.Dispose()
                    End If
                End If
                ' The form's load logic runs again after each path that showed AB01Form. The early
                ' Exit Sub paths skip it.
                AC01Form_Load(Nothing, Nothing)
            Catch ex As Exception
                ' 例外ログ出力
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                ' 例外ハンドラ
                Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
            Finally
                ' メソッド終了ログ出力
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' Double-click behaviour depends on the row's level. Header cells (a negative RowIndex)
        ''' and rows whose TbcZanko cell is not selectable are ignored. On a top row only ImcIcon1
        ''' acts, by passing the same arguments to CellContentClick, and every other cell does
        ''' nothing.
        ''' </summary>
        Private Sub TblKshznList_CellDoubleClick(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles TblKshznList.CellDoubleClick
            ' メソッド名取得
            Dim mName As String = MethodBase.GetCurrentMethod().Name
            Try
                ' メソッド開始ログ出力
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)

                If e.RowIndex < 0 Then
                    Exit Sub
                End If

                If Not TblKshznList.Rows(e.RowIndex).Cells("TbcZanko").Selectable Then
                    Exit Sub
                End If

                Dim selectTag As MultiRowTagInfo = DirectCast(TblKshznList.Rows(e.RowIndex).Tag, MultiRowTagInfo)
                If String.Equals(selectTag.CurrentKmk.Kmk_cd, "   ") Then
                    '科目ダブルクリックでクローズドの場合、IconCell1をクリックする処理を呼び出し
                    If String.Equals(e.CellName, "ImcIcon1") Then
                        TblKshznList_CellContentClick(TblKshznList, e)
                    End If
                    Exit Sub
                End If

                ' Middle row: ImcIcon2 toggles through CellContentClick, and LblKmkName or
                ' TbcZanko opens TbcZanko for editing only when Kaiszndk_nyrk_flg is not False and
                ' Hj_kmk_umu_kbn is 2 or 3. Any other cell falls through to the leaf check below,
                ' which cannot match because Hj_kmk_cd is three spaces.
                If Not String.Equals(selectTag.CurrentKmk.Kmk_cd, "   ") AndAlso
                String.Equals(selectTag.CurrentKmk.Hj_kmk_cd, "   ") Then
                    '科目ダブルクリックでクローズドの場合、IconCell2をクリックする処理を呼び出し
                    If String.Equals(e.CellName, "ImcIcon2") Then
                        TblKshznList_CellContentClick(TblKshznList, e)
                        Exit Sub
                    Else
                        If String.Equals(e.CellName, "LblKmkName") Or String.Equals(e.CellName, "TbcZanko") Then
                            If Not selectTag.CurrentKmk.Kaiszndk_nyrk_flg.Equals(False) AndAlso
                                    (selectTag.CurrentKmk.Hj_kmk_umu_kbn = 2 OrElse selectTag.CurrentKmk.Hj_kmk_umu_kbn = 3) Then
                                ' The current cell is moved to TbcZanko before BeginEdit, so
                                ' editing opens on that cell even when the name label was
                                ' double-clicked.
                                TblKshznList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(e.RowIndex, "TbcZanko")
                                TblKshznList.BeginEdit(False)
                                TblKshznList.BeginEdit(True)
                            End If
                            Exit Sub
                        End If
                    End If
                End If

                ' Leaf row: the same two cells open TbcZanko for editing, but only a
                ' Hj_kmk_umu_kbn of 2 qualifies. A value of 3 therefore allows editing on middle
                ' rows and not on leaves.
                If Not String.Equals(selectTag.CurrentKmk.Kmk_cd, "   ") AndAlso
                   Not String.Equals(selectTag.CurrentKmk.Hj_kmk_cd, "   ") AndAlso
                   (String.Equals(e.CellName, "LblKmkName") Or String.Equals(e.CellName, "TbcZanko")) Then
                    If Not selectTag.CurrentKmk.Kaiszndk_nyrk_flg.Equals(False) AndAlso
                        selectTag.CurrentKmk.Hj_kmk_umu_kbn = 2 Then
                        TblKshznList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(e.RowIndex, "TbcZanko")
                        TblKshznList.BeginEdit(True)
                    End If
                End If
            Catch ex As Exception
                ' 例外ログ出力
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                ' 例外ハンドラ
                Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
            Finally
                ' メソッド終了ログ出力
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' BtnKmkSt_Click前処理チェック
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CheckOnBtnKmkStClick() As Boolean
            ' メソッド名取得
            Dim mName As String = MethodBase.GetCurrentMethod().Name
            Try
                ' メソッド開始ログ出力
                _logger.WriteInfoLog(mName, "METHOD_START", Nothing, Nothing)
                ' Returns the same result as CheckonBtnMenuClick, so both buttons skip the
                ' confirmation prompt under the same condition.
                Return CheckonBtnMenuClick()
            Catch ex As Exception
                ' 例外ログ出力
                _logger.WriteErrorLog(mName, ex, "ZZM499E", Nothing)
                ' 例外ハンドラ
                Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
                ' After the exception handler runs, False makes BtnKmkSt_Click fall back to the
                ' confirmation prompt instead of opening AB01Form directly.
                Return False
            Finally
                ' メソッド終了ログ出力
                _logger.WriteInfoLog(mName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

    End Class

End Namespace
