' Handles the function-key and back buttons for the TblSwkjrList MultiRow grid, plus a
' code-existence check against the form's account list _knjkmkTbl. F2 switches the IME mode of the
' current cell and its live editor. F7 and F9 open the FG02 and FG01 dialogs, exchanging data with
' them only through BRASession keys that are set before ShowDialog and read and then removed
' afterwards. F10 works out which row operations are enabled and shows the RowEdit panel, and
' BtnEnter commits the focused cell before calling UpdateSwkjr. Edits made from a dialog set
' IsChanged on the row's MultiRowTagInfoSwkjr tag.
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Player.UserContorl

Namespace Player
Partial Public Class IK01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region "private変数定義"

#End Region

#Region "イベント"

    ''' <summary>
    ''' F2 toggles IME input. The cell style and the editing control each flip between a target mode
    ''' and Off, and any mode other than the target goes to the target. For example, Hiragana goes
    ''' to Off, while Off or KatakanaHalf on a text cell goes to Hiragana.
    ''' </summary>
    Private Sub BtnF2_Click(sender As Object, e As EventArgs) Handles BtnF2.Click

        'ロガー出力用メソッド名取得
        Dim sMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Both the cell style and the open editor are switched, because the editor carries its own
        ' ImeMode separate from the cell's style.
        Dim canCell As Cell = Nothing
        Dim edit As Control = Nothing

        Try
            'ログ出力
            _logger.WriteInfoLog(sMethod, "METHOD_START", Nothing, Nothing)

            canCell = Me.TblSwkjrList.CurrentCell
            edit = Me.TblSwkjrList.EditingControl

            ' A cell whose mode is Disable is skipped, so F2 never turns input on where the cell
            ' has blocked it.
            If Not canCell Is Nothing AndAlso TypeOf (canCell) Is TextBoxCell Then

                If canCell.Style.ImeMode <> ImeMode.Disable Then
                    If canCell.Style.ImeMode <> ImeMode.Hiragana Then
                        canCell.Style.ImeMode = ImeMode.Hiragana
                    Else
                        canCell.Style.ImeMode = ImeMode.Off
                    End If
                End If
            End If

            ' The editor is toggled from its own current mode, not the cell's, so if the two
            ' differ they swap. For example, a cell on Hiragana with its editor on Off ends with
            ' the cell Off and the editor Hiragana.
            If Not edit Is Nothing AndAlso TypeOf (edit) Is TextBoxEditingControl Then

                If edit.ImeMode <> ImeMode.Disable Then
                    If edit.ImeMode <> ImeMode.Hiragana Then
                        edit.ImeMode = ImeMode.Hiragana
                    Else
                        edit.ImeMode = ImeMode.Off
                    End If
                End If
            End If

            '科目(が選択された場合)
            If Not canCell Is Nothing AndAlso TypeOf (canCell) Is ComboBoxCell Then

                ' The two account-code combo columns cycle half-width katakana and Off, while
                ' every other combo cell cycles Hiragana and Off.
                If canCell.Name = "CmcKrktKmkCd" OrElse canCell.Name = "CmcKsktKmkCd" Then

                    If canCell.Style.ImeMode <> ImeMode.Disable Then

                        If canCell.Style.ImeMode <> ImeMode.KatakanaHalf Then

                            canCell.Style.ImeMode = ImeMode.KatakanaHalf
                        Else
                            canCell.Style.ImeMode = ImeMode.Off
                        End If
                    End If

                Else
                    If canCell.Style.ImeMode <> ImeMode.Disable Then
                        If canCell.Style.ImeMode <> ImeMode.Hiragana Then
                            canCell.Style.ImeMode = ImeMode.Hiragana
                        Else
                            canCell.Style.ImeMode = ImeMode.Off
                        End If
                    End If

                End If
            End If

            If Not edit Is Nothing AndAlso TypeOf (edit) Is ComboBoxEditingControl Then

                ' The editor picks its target mode by the current cell's name, using the same
                ' column split as the cell style above.
                If canCell.Name = "CmcKrktKmkCd" OrElse canCell.Name = "CmcKsktKmkCd" Then

                    If edit.ImeMode <> ImeMode.Disable Then

                        If edit.ImeMode <> ImeMode.KatakanaHalf Then

                            edit.ImeMode = ImeMode.KatakanaHalf
                        Else
                            edit.ImeMode = ImeMode.Off
                        End If
                    End If

                Else
                    If edit.ImeMode <> ImeMode.Disable Then
                        If edit.ImeMode <> ImeMode.Hiragana Then
                            edit.ImeMode = ImeMode.Hiragana
                        Else
                            edit.ImeMode = ImeMode.Off
                        End If
                    End If

                End If
            End If

        Catch ex As Exception
            ' Any exception is logged under code ZZM499E and handed to BRAExceptionHandler, and
            ' the Finally block still writes the METHOD_END log.
            _logger.WriteErrorLog(sMethod, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ出力
            _logger.WriteInfoLog(sMethod, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' F7ボタン押下イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnF7_Click(sender As Object, e As EventArgs) Handles BtnF7.Click

        'ロガー出力用メソッド名取得
        Dim sMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '選択科目一覧
        Dim selectKmkList As List(Of T002_knjkmk)
        ' The dialog is created outside the Try so that the Finally block can dispose it on every
        ' path.
        Dim fg02Frm As FG02Form = New FG02Form

        Try
            'ログ出力
            _logger.WriteInfoLog(sMethod, "METHOD_START", Nothing, Nothing)

            'エンター押して編集モード終了
            Me.TblSwkjrList.EndEdit()


            'FG02 書式設定選択画面への遷移のために、呼び出し元画面(IK01)の情報をセッション領域に設定してセッションサービスより呼び出す。
            BRASession.SetAttribute("NCJ.IF_FG02SenimotoGamen", "IK01")
            'FG02 書式設定選択画面への遷移のために、ボタン情報をセッション領域に設定してセッションサービスより呼び出す。
            BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", 3)
            ' FG02 receives the caller id, a button flag, the whole account list and a start value
            ' through the session, and returns its choice under NCJ.IF_FG02SelectedKmkList.
            BRASession.SetAttribute("NCJ.IF_ToFg02KmkList", _knjkmkTbl)

            BRASession.SetAttribute("NCJ.IF_HyojMdStartValue", 1)

            ' ShowDialog blocks until FG02 closes, so the session key read next holds FG02's
            ' result.
            fg02Frm.ShowDialog()
            ' If the key is Nothing or holds an empty list, the row is left unchanged, and only
            ' the first selected item is ever used.
            selectKmkList = CType(BRASession.GetAttribute("NCJ.IF_FG02SelectedKmkList"), List(Of T002_knjkmk))


            '科目選択検索画面でOKボタンが押された場合
            If Not selectKmkList Is Nothing AndAlso selectKmkList.Count > 0 Then

                'エンター押して編集モード終了
                Me.TblSwkjrList.EndEdit()

                ' A cursor on the debit account or debit sub-account column fills the debit side,
                ' and any other column fills the credit side. For example, with the cursor on
                ' TbcTkyMei the credit cells are written.
                If Me.TblSwkjrList.CurrentCell.Name = "CmcKrktKmkCd" OrElse Me.TblSwkjrList.CurrentCell.Name = "TbcKrktHjKmkCd" Then

                    CType(Me.TblSwkjrList.CurrentRow, Section).Cells("CmcKrktKmkCd").Value = selectKmkList(0).Kmk_cd

                    ' A sub-account code of exactly three spaces means the selection has no
                    ' sub-account. In that case the selected Kmk_mei becomes the account name and
                    ' both sub-account cells are blanked. Otherwise the account name is looked up
                    ' by Kmk_cd and the selected name goes to the sub-account label.
                    If (Not selectKmkList(0).Hj_kmk_cd.Equals("   ")) Then
                        ' Ordering by the same key that is filtered on keeps the list's original
                        ' order among equal codes, so the first record with this Kmk_cd supplies
                        ' the name.
                        Dim kmkname = (From kmktbl As T002_knjkmk In _knjkmkTbl
                                       Where kmktbl.Kmk_cd = selectKmkList(0).Kmk_cd
                            Order By kmktbl.Kmk_cd
                            Select kmktbl.Kmk_mei).ToArray

                        If kmkname.Length <> 0 Then

                            CType(Me.TblSwkjrList.CurrentRow, Section).Cells("LbcKrktKmkMei").Value = kmkname(0)

                        Else
                            ' When no record matches, the name cell is set to an empty string
                            ' rather than keeping its old text.
                            CType(Me.TblSwkjrList.CurrentRow, Section).Cells("LbcKrktKmkMei").Value = ""

                        End If

                        CType(Me.TblSwkjrList.CurrentRow, Section).Cells("TbcKrktHjKmkCd").Value = selectKmkList(0).Hj_kmk_cd

                        CType(Me.TblSwkjrList.CurrentRow, Section).Cells("LbcKrktHjKmkMei").Value = selectKmkList(0).Kmk_mei

                    Else
                        CType(Me.TblSwkjrList.CurrentRow, Section).Cells("LbcKrktKmkMei").Value = selectKmkList(0).Kmk_mei

                        CType(Me.TblSwkjrList.CurrentRow, Section).Cells("TbcKrktHjKmkCd").Value = ""

                        CType(Me.TblSwkjrList.CurrentRow, Section).Cells("LbcKrktHjKmkMei").Value = ""

                    End If

                    ' The same method used for edits made in the grid is called with the row
                    ' index, so a code set by the dialog gets that method's processing as well.
                    CmcKrktCd_CellEditedFormattedValueChanged(CType(Me.TblSwkjrList.CurrentRow, Section).Index)
                Else
                    CType(Me.TblSwkjrList.CurrentRow, Section).Cells("CmcKsktKmkCd").Value = selectKmkList(0).Kmk_cd

                    If (Not selectKmkList(0).Hj_kmk_cd.Equals("   ")) Then
                        Dim kmkname = (From kmktbl As T002_knjkmk In _knjkmkTbl
                                       Where kmktbl.Kmk_cd = selectKmkList(0).Kmk_cd
                            Order By kmktbl.Kmk_cd
                            Select kmktbl.Kmk_mei).ToArray

                        If kmkname.Length <> 0 Then

                            CType(Me.TblSwkjrList.CurrentRow, Section).Cells("LbcKsktKmkMei").Value = kmkname(0)

                        Else
                            CType(Me.TblSwkjrList.CurrentRow, Section).Cells("LbcKsktKmkMei").Value = ""
                        End If

                        CType(Me.TblSwkjrList.CurrentRow, Section).Cells("TbcKsktHjKmkCd").Value = selectKmkList(0).Hj_kmk_cd

                        CType(Me.TblSwkjrList.CurrentRow, Section).Cells("LbcKsktHjKmkMei").Value = selectKmkList(0).Kmk_mei

                    Else

                        CType(Me.TblSwkjrList.CurrentRow, Section).Cells("LbcKsktKmkMei").Value = selectKmkList(0).Kmk_mei

                        CType(Me.TblSwkjrList.CurrentRow, Section).Cells("TbcKsktHjKmkCd").Value = ""

                        CType(Me.TblSwkjrList.CurrentRow, Section).Cells("LbcKsktHjKmkMei").Value = ""

                    End If

                    CmcKsktCd_CellEditedFormattedValueChanged(CType(Me.TblSwkjrList.CurrentRow, Section).Index)
                End If

                'MultiRowのTagの変更フラグを更新する。
                CType(CType(Me.TblSwkjrList.CurrentRow, Section).Tag, MultiRowTagInfoSwkjr).IsChanged = True
            End If

            '科目選択検索画面で選択された科目を削除
            BRASession.RemoveAttribute("NCJ.IF_FG02SelectedKmkList")

        Catch ex As Exception
            _logger.WriteErrorLog(sMethod, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ出力
            _logger.WriteInfoLog(sMethod, "METHOD_END", Nothing, Nothing)
            ' The FG02 form is disposed here whether the selection succeeded, was empty or threw.
            fg02Frm.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' F9ボタン押下イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnF9_Click(sender As Object, e As EventArgs) Handles BtnF9.Click

        'ロガー出力用メソッド名取得
        Dim sMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim tkyMei As String        '摘要名
        Dim krktKmkCode As String   '借方科目コード
        Dim hjKmkCode As String     '借方補助科目コード

        Dim ksktKmkCode As String   '貸方科目コード
        Dim ksktHjKmkCode As String '貸方補助科目コード


        'エンター押して編集モード終了
        TblSwkjrList.EndEdit()

        Try
            'ログ出力
            _logger.WriteInfoLog(sMethod, "METHOD_START", Nothing, Nothing)


            '借方科目コード/借方補助科目コード/貸方科目コード/貸方補助科目コードを取得
            krktKmkCode = ConverNullToEmpty(CType(Me.TblSwkjrList.CurrentRow, Section).Cells("CmcKrktKmkCd").EditedFormattedValue)
            ' Codes are read as EditedFormattedValue after EndEdit and passed through
            ' ConverNullToEmpty before being stored in the session.
            hjKmkCode = ConverNullToEmpty(CType(Me.TblSwkjrList.CurrentRow, Section).Cells("TbcKrktHjKmkCd").EditedFormattedValue)
            ksktKmkCode = ConverNullToEmpty(CType(Me.TblSwkjrList.CurrentRow, Section).Cells("CmcKsktKmkCd").EditedFormattedValue)
            ksktHjKmkCode = ConverNullToEmpty(CType(Me.TblSwkjrList.CurrentRow, Section).Cells("TbcKsktHjKmkCd").EditedFormattedValue)

            ' FG01 reads these four debit and credit codes from the session and returns its choice
            ' under NCJ.NCJ_IF_TkYo.
            BRASession.SetAttribute("NCJ.IF_KrktKmkCode", krktKmkCode)
            BRASession.SetAttribute("NCJ.IF_KrktHjoKmkCode", hjKmkCode)
            BRASession.SetAttribute("NCJ.IF_KsktKmkCode", ksktKmkCode)
            BRASession.SetAttribute("NCJ.IF_KsktHjoKmkCode", ksktHjKmkCode)
            ' The Using block disposes FG01 even if ShowDialog throws.
            Using fg01Frm As New FG01Form

                fg01Frm.ShowDialog()
            End Using

            'エンター押して編集モード終了
            TblSwkjrList.EndEdit()

            ' Only an exact empty string counts as no choice. A Nothing value is not equal to "",
            ' so it passes the check and is written to TbcTkyMei. A non-String value would make
            ' DirectCast throw.
            tkyMei = DirectCast(BRASession.GetAttribute("NCJ.NCJ_IF_TkYo"), String)


            '取引内容が選択された場合
            If Not "".Equals(BRASession.GetAttribute("NCJ.NCJ_IF_TkYo")) Then

                '摘要を設定
                CType(Me.TblSwkjrList.CurrentRow, Section).Cells("TbcTkyMei").Value = tkyMei
                '戻るボタン活性化

                BtnEnter.Enabled = True

                'MultiRowのTagの変更フラグを更新する。
                CType(CType(Me.TblSwkjrList.CurrentRow, Section).Tag, MultiRowTagInfoSwkjr).IsChanged = True

            End If

            ' Editing is reopened on the current cell after the dialog closes, whether or not a
            ' choice was made.
            TblSwkjrList.BeginEdit(False)

            '取引内容検索画面で選択された取引内容を削除
            BRASession.RemoveAttribute("NCJ.NCJ_IF_TkYo")

        Catch ex As Exception
            _logger.WriteErrorLog(sMethod, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            'エンターキー押下時のイベントを追加
            RemoveHandler TblSwkjrList.GotFocus, AddressOf TblSwkjrList_GotFocus
            ' Removing before adding leaves exactly one GotFocus subscription, and RemoveHandler
            ' of a handler that is not attached does nothing.
            AddHandler TblSwkjrList.GotFocus, AddressOf TblSwkjrList_GotFocus
            'ログ出力
            _logger.WriteInfoLog(sMethod, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' F10ボタン押下イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnF10_Click(sender As Object, e As EventArgs) Handles BtnF10.Click

        'ロガー出力用メソッド名取得
        Dim sMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'エンター押して編集モード終了
        Me.TblSwkjrList.EndEdit()

        Try
            'ログ出力
            _logger.WriteInfoLog(sMethod, "METHOD_START", Nothing, Nothing)

            ' The array bound of 5 gives six elements. Only indexes 0 to 4 are set below, so index
            ' 5 keeps its default of False.
            Dim rowEditEnabledList(5) As Boolean

            '行が0件の場合は追加以外無効
            If Me.TblSwkjrList.RowCount = 0 Then
                rowEditEnabledList(0) = False '挿入
                rowEditEnabledList(1) = False '削除
                rowEditEnabledList(2) = False '貼付
                rowEditEnabledList(3) = False '消込
                rowEditEnabledList(4) = True  '追加
            Else
                '上記以外の場合はすべて有効
                rowEditEnabledList(0) = True '挿入
                rowEditEnabledList(1) = True '削除
                rowEditEnabledList(2) = True '貼付
                rowEditEnabledList(3) = True '消込
                rowEditEnabledList(4) = True '追加

            End If

            ' The row cap overrides the add flag set above. At 999 or more rows, adding is
            ' disabled even though both branches above enabled it.
            If Me.TblSwkjrList.RowCount >= 999 Then
                rowEditEnabledList(4) = False '追加無効
            Else
                rowEditEnabledList(4) = True  '追加有効
            End If

            ' Paste depends only on _canRowPaste, so with zero rows and _canRowPaste True, paste
            ' ends up enabled.
            If Not _canRowPaste Then
                rowEditEnabledList(2) = False '貼付
            Else
                rowEditEnabledList(2) = True  '貼付
            End If

            Dim swkjr As T003_swkjr
            ' Only the first selected row is examined. With no selection or an untagged row, swkjr
            ' is Nothing and the checks below are skipped.
            If TblSwkjrList.SelectedRows.Count = 0 OrElse CType(TblSwkjrList.SelectedRows(0), Section).Tag Is Nothing Then
                swkjr = Nothing
            Else
                swkjr = CType(CType(TblSwkjrList.SelectedRows(0), Section).Tag, MultiRowTagInfoSwkjr).Swkjr
            End If

            ' When Fkg_kbn is 2, clearing is disabled, and adding is also disabled if Swkjr_sub_no
            ' is above 1. For example, Fkg_kbn 2 with sub number 2 sets indexes 3 and 4 to False.
            ' The finished array is then given to RowEdit, which is made visible.
            If swkjr IsNot Nothing Then
                If swkjr.Fkg_kbn = 2 Then
                    rowEditEnabledList(3) = False '消込
                    If swkjr.Swkjr_sub_no > 1 Then
                        rowEditEnabledList(4) = False   '追加
                    End If
                End If
            End If

            'RowEditItemの設定用enabledのリストを設定
            Me.RowEdit.RowEditEnabledList = rowEditEnabledList

            'RowEditを前面に出す
            RowEdit.Visible = True

        Catch ex As Exception
            ' Errors are logged and handled here, so the RowEdit panel is not shown when building
            ' the flags fails.
            _logger.WriteErrorLog(sMethod, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ出力
            _logger.WriteInfoLog(sMethod, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' 左戻るボタン押下時処理
    ''' </summary>
    Private Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click

        'ロガー出力用メソッド名取得
        Dim sMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ出力
            _logger.WriteInfoLog(sMethod, "METHOD_START", Nothing, Nothing)

            ' The row index is saved before focus leaves the grid.
            _selectRowNo = CType(Me.TblSwkjrList.CurrentRow, Section).Index

            '摘要項目又はキーワード項目がフォーカス中だったらそれぞれの値を保持した後、
            'ボタンにフォーカスを移し、CurrentCellに値を設定する
            If Me.TblSwkjrList.CurrentCell.Name = "TbcTkyMei" OrElse Me.TblSwkjrList.CurrentCell.Name = "TbcKwdMei" Then
                'セルValueChangedイベント一時削除
                RemoveHandler Me.TblSwkjrList.CellEditedFormattedValueChanged, AddressOf TblSwkjrList_CellEditedFormattedValueChanged
                RemoveHandler Me.TblSwkjrList.CellValueChanged, AddressOf TblSwkjrList_CellValueChanged

                Dim currentValue As Object
                ' The edited text is captured while the editor is still open, then written to
                ' Value after focus moves to the button. Both change handlers are detached for
                ' that write, so it does not raise them.
                currentValue = Me.TblSwkjrList.CurrentCell.EditedFormattedValue
                Me.BtnEnter.Focus()
                Me.TblSwkjrList.CurrentCell.Value = currentValue
                'セルEditedFormattedValueChangedイベント再追加
                RemoveHandler Me.TblSwkjrList.CellEditedFormattedValueChanged, AddressOf TblSwkjrList_CellEditedFormattedValueChanged
                ' The handler is removed before it is added, so however the block was entered,
                ' exactly one subscription remains.
                AddHandler Me.TblSwkjrList.CellEditedFormattedValueChanged, AddressOf TblSwkjrList_CellEditedFormattedValueChanged
                'セルValueChangedイベント再追加
                RemoveHandler Me.TblSwkjrList.CellValueChanged, AddressOf TblSwkjrList_CellValueChanged
                AddHandler Me.TblSwkjrList.CellValueChanged, AddressOf TblSwkjrList_CellValueChanged
            Else
                'ボタンにフォーカスを移す
                Me.BtnEnter.Focus()
            End If

            ' If UpdateSwkjr returns False the method exits, and the Finally block still logs
            ' METHOD_END.
            If Not UpdateSwkjr() Then
                Exit Sub
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(sMethod, ex, "ZZM499E", Nothing)
            Call BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ出力
            _logger.WriteInfoLog(sMethod, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "メソッド"
    ''' <summary>
    ''' コードチェック処理
    ''' </summary>
    Private Function CheckKmkCdExist(kmkCd As String, hjkmkCd As String) As Boolean
        'ロガー出力用メソッド名取得
        Dim sMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            '科目・補助科目コードで科目マスタを絞り込む
            Dim selkmkList As List(Of T002_knjkmk)
            ' An empty sub-account code matches any record with the account code, otherwise both
            ' codes must match. For example, kmkCd "100" with hjkmkCd "" succeeds if any record
            ' has Kmk_cd "100".
            If "".Equals(hjkmkCd) Then
                selkmkList = (From knjkmk As T002_knjkmk In _knjkmkTbl
                              Where knjkmk.Kmk_cd = kmkCd
                              ).ToList()
            Else
                selkmkList = (From knjkmk As T002_knjkmk In _knjkmkTbl
                              Where knjkmk.Kmk_cd = kmkCd _
                                AndAlso knjkmk.Hj_kmk_cd = hjkmkCd
                              ).ToList()
            End If

            '該当データが0件だったらエラー
            If selkmkList.Count = 0 Then
                ' On a miss the grid re-enters editing on the current cell before False is
                ' returned.
                Me.TblSwkjrList.BeginEdit(False)
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ' Exceptions are rethrown unchanged to the caller, and only METHOD_END is logged here,
            ' with no METHOD_START.
            Throw
        Finally
            'ログ出力
            _logger.WriteInfoLog(sMethod, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

#End Region

End Class
End Namespace
